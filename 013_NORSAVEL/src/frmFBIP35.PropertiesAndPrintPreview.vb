' Holds part of the P35 year-end form: its figure controls, its state flags, and the handlers for
' closing, building the XML submission file and printing. The Dirty setter ties the form's state
' together: it takes effect only once Populated is set, and it refreshes controls through
' EnableControls. Building the file runs in a fixed order. First AbortCheck, then the summary
' totals are copied into gobjGlobalData, the company record is loaded and the company name is
' chosen. The form is then saved through ModificationActions, the file name is built, overwriting
' is confirmed, and finally modFBI.BuildXMLFile writes the file. Printing also runs AbortCheck,
' then saves the P35 details before the report is produced.
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modEnums
Imports NORSAVEL.modErrors
Imports NORSAVEL.modFBI
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modReports
Imports NORMEVEX.clsFundBuilderInterface
Imports NORMEVEX.clsCompanys
Imports NORMEVEX.clsEmployees

Partial Friend Class frmFBIP35
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These text boxes and labels are declared WithEvents, so handlers in this class can attach to
    ''' them with Handles clauses.
    ''' </summary>
    Public WithEvents txtStatutoryPaymentsRec As System.Windows.Forms.TextBox
    Public WithEvents txtTotalBox21 As System.Windows.Forms.TextBox
    Public WithEvents txtTotalBox22 As System.Windows.Forms.TextBox
    Friend WithEvents lblTaxYear4 As System.Windows.Forms.Label
    Public WithEvents txtSubContractors As System.Windows.Forms.TextBox
    Public WithEvents txtRevisedAmount As System.Windows.Forms.TextBox
    Public WithEvents txtNowPayable As System.Windows.Forms.TextBox
    Public WithEvents txtAmountPayableforYear As System.Windows.Forms.TextBox
    Public WithEvents txtTotalPaid As System.Windows.Forms.TextBox
    Public WithEvents txtIncentive As System.Windows.Forms.TextBox
    Public WithEvents txtCISDeductions As System.Windows.Forms.TextBox
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents _Label4_1 As System.Windows.Forms.Label
    Public WithEvents Label55 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Public WithEvents Label51 As System.Windows.Forms.Label
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label60 As System.Windows.Forms.Label
    Public WithEvents Label56 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents Label52 As System.Windows.Forms.Label

    ''' <summary>
    ''' NoPayments, P35Details, ModificationMode, ValidationPassed and Populated just read and write
    ''' their backing fields with no checks; of these properties only Dirty has side effects.
    ''' </summary>
    Public Property NoPayments() As Boolean
        Get
            NoPayments = mblnNoPayments
        End Get
        Set(ByVal Value As Boolean)
            mblnNoPayments = Value
        End Set
    End Property

    Public Property P35Details() As Boolean
        Get
            P35Details = mblnP35Details
        End Get
        Set(ByVal Value As Boolean)
            mblnP35Details = Value
        End Set
    End Property

    Public Property ModificationMode() As qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property

    Public Property ValidationPassed() As Boolean
        Get
            ValidationPassed = mblnValidationPassed
        End Get
        Set(ByVal Value As Boolean)
            mblnValidationPassed = Value
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    Public Property Dirty() As Boolean
        Get

            Dirty = mblnDirty

        End Get
        Set(ByVal Value As Boolean)

            ' Errors in this setter are raised again to the caller rather than shown, unlike the
            ' click handlers, which display them.
            On Error GoTo Err_Handler

            Dim lvarTemp As Integer

            ' Until Populated is True, setting Dirty does nothing: the flag keeps its old value
            ' and the controls are not refreshed, so filling controls during load cannot mark the
            ' form dirty.
            If Populated Then

                If Value = True Then
                    lvarTemp = 1
                Else
                    lvarTemp = 0
                    ' Clearing Dirty also forces the mode to update, whatever mode the form was in
                    ' before.
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                mblnDirty = Value

                ' EnableControls runs after the flag is stored, so it sees the new Dirty value.
                EnableControls()

            End If


            Exit Property

Err_Handler:
            With Err
                ' The source is renamed only when it is still the bare project name, so a more
                ' specific source set deeper down is kept.
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.Dirty (Property Let)"
                .Raise(Err.Number, .Source, Err.Description)
            End With

        End Set
    End Property

    ''' <summary>
    ''' Closing goes through ModificationActions with the close action rather than closing the form
    ''' directly.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo Err_Handler

        ModificationActions(qgModificationActionEnum.qgModificationActionClose)

Exit_Handler:
        Exit Sub

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.cmdCancel_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Builds the XML file for the current company; unlike the other handlers it has no error
    ''' handler of its own.
    ''' </summary>
    Private Sub cmdFilePreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFilePreview.Click

        Dim blnSuccessful As Boolean
        Dim objCompanys As VELRERIX.clsCompanys
        Dim lngCount, lngEmployeeCount As Integer
        Dim objDocument As clsGovTalkData = Nothing
        Dim strOutputFile As String = ""
        Dim objXMLHeaderDocument As MSXML2.DOMDocument30 = Nothing

        ' If AbortCheck returns True, the whole handler is skipped and nothing is saved or
        ' written.
        If Not AbortCheck(False, chkMultiSelect.Checked) Then

            ' The on-screen totals are copied as text into global data before saving, so later
            ' steps that read gobjGlobalData see the current figures.
            gobjGlobalData.SummaryTotalNIC = txtTotalNICs.Text
            gobjGlobalData.SummaryP14Tax = txtTotalTax.Text
            gobjGlobalData.SummaryStudentLoan = txtSLoanDed.Text

            ' The result of TorteTecSelectEntity is not checked; objCompanys.Item(1) is read
            ' further down.
            objCompanys = New VELRERIX.clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, objCompanys) Then
            End If


            ' P14-part and P35-part use the current company's name, and P14-part also takes the
            ' unique ID from the form. Every other type clears the unique ID and leaves
            ' mstrCompany as it was.
            If gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part Then
                gobjGlobalData.UniqueID = txtUniqueID.Text
                mstrCompany = gobjGlobalData.CurrentCompany.CompanyName
            ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP35Part Then
                mstrCompany = gobjGlobalData.CurrentCompany.CompanyName
            Else
                gobjGlobalData.UniqueID = ""
            End If

            ' When CompanyClientCode is set, the loaded company record's name replaces whichever
            ' name was chosen above.
            If gobjGlobalData.CompanyClientCode Then
                mstrCompany = objCompanys.Item(1).CompanyName
            End If

            ' If the save fails, the form closes and no file is built.
            If Not ModificationActions(qgModificationActionEnum.qgModificationActionSave) Then
                Me.Close()

                Exit Sub
            End If

            ' After the save the choice is made again: P14-part takes the loaded record's name,
            ' while every other type, P35-part included, clears the unique ID.
            If gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part Then
                gobjGlobalData.UniqueID = txtUniqueID.Text
                mstrCompany = objCompanys.Item(1).CompanyName
            Else

                gobjGlobalData.UniqueID = ""

            End If

            If chkTestInLive.CheckState = CheckState.Checked Then
                gobjGlobalData.TestMessage = "Test"
            Else
                gobjGlobalData.TestMessage = "Live"
            End If

            strOutputFile = modFBI.ReturnFBIFileName(gobjGlobalData.FBIType, mstrCompany, mlngCurrentCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)

            ' The overwrite prompt appears only when multi-select is off; with multi-select on,
            ' BuildXMLFile runs without asking. If the user answers No, blnSuccessful stays False
            ' and the employee count is not shown.
            If System.IO.File.Exists(strOutputFile) And (Not chkMultiSelect.Checked) Then
                If MsgBox("XML file already exists. Do you wish to overwrite?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    blnSuccessful = modFBI.BuildXMLFile(objXMLHeaderDocument, objDocument, lngCount, strOutputFile, mlngCurrentCompany, mstrCompany, chkMultiSelect.Checked, lngEmployeeCount)
                End If
            Else
                blnSuccessful = modFBI.BuildXMLFile(objXMLHeaderDocument, objDocument, lngCount, strOutputFile, mlngCurrentCompany, mstrCompany, chkMultiSelect.Checked, lngEmployeeCount)
            End If

            If blnSuccessful Then
                ' Only full-and-complete and P14-part show the count, and the value shown is
                ' lngCount, not lngEmployeeCount.
                If gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete Or gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part Then
                    ShowControlColourTextBox(txtEmployeeCount, qgControlTypeEnum.qgControlTypedisplay)
                    txtEmployeeCount.Visible = True
                    lblEmployeeCount.Visible = True
                    txtEmployeeCount.Text = CStr(lngCount)
                End If
            End If

        End If

    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click

        On Error GoTo Err_Handler

        Dim blnPrintforP35 As Boolean

        If Not AbortCheck(False, chkMultiSelect.Checked) Then
            ' The details are saved first, so the report runs after the current values have been
            ' stored.
            SaveP35Details()
            blnPrintforP35 = True
            ' blnPrintforP35 is always True at this call.
            PrintP35Report(mlngCurrentCompany, blnPrintforP35)

        End If

Exit_Handler:
        Exit Sub

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.cmdPrint_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub
End Class
