' Holds module-level helpers for the main form. They clear the EA setting on single-director
' companies and build an RTI submission for each one, switch the main window to a chosen company,
' look up auto-enrolment history and pay records, and prompt for a re-enrolment date near the
' three-year anniversary. They also show the tax-check form, map a declaration code onto four
' flags and choose a pension calculation operation. Several routines replace
' gobjGlobalData.CurrentCompany, which other code shares: UnsetEAForSingleDirectors puts the
' earlier company back afterwards, while SetCompanyInTreeView leaves the new one in place. Error
' handling mixes Try/Catch with On Error handlers that either re-raise the error with a renamed
' source or display it.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DORVAVO.Datasets
Imports DORVAVO.Datasets.Standard
Imports DORVAVO.Datasets.Extended
Imports GalneRen.Payroll.FPS
Imports GalneRen.Generic.Constants
Imports CrystalDecisions.Shared.SortDirection

Partial Module modMain

#Region "functions"

    ''' <summary>
    ''' Fetches the companies with one director and EA set, and optionally asks the user to confirm.
    ''' For each company it clears EA, saves the row, makes that company current and builds an RTI
    ''' pay-frequency-change document from its first employee. If a build fails, the row's previous
    ''' EA value is saved back and the loop stops, so any later companies are left untouched. The
    ''' function always returns False, on success, on cancel and after an exception.
    ''' </summary>
    Public Function UnsetEAForSingleDirectors(ByVal vblnShowMessage As Boolean)
        '
        'Unset EA For Oine Director Companies
        '

        Dim lngRecCount As Integer
        Dim lngTotalCompanys As Integer
        Dim objBLLCompanies As New BRASAVEL.clsCompany
        Dim objOLLCompany As VELRERIX.clsCompany
        Dim objOLLCompanies As VELRERIX.clsCompanys
        Dim objOLLEmployees As VELRERIX.clsEmployees
        Dim objOLLEmployee As VELRERIX.clsEmployee
        Dim objOLLEAEmployee As VELRERIX.clsEmployee
        Dim lngNewCompanyRecId As Integer
        Dim dstCompanies As New dstCompany.tblCompanyDataTable
        Dim blnProcessCompanys As Boolean = True
        Dim drowCompany As dstCompany.tblCompanyRow
        Dim frmDisplayBusinessErrors As NORMEVEX.frmDisplayErrors
        Dim lngFPSNumber As Long
        Dim lngMessageBoxResponse As Integer
        Dim objEnumPrevEA As modEnums.qgEmploymentAllowance
        Dim colMessages As New List(Of BRASAVEL.clsBLLMessage)

        Dim blnEmployeesChanged As Boolean
        Dim frmProgress As frmProgress
        Dim objOLLCompanyOLD As VELRERIX.clsCompany
        Dim objBLLCompanyRec As BRASAVEL.clsCompany
        Dim strMessage As String = ""

        Try
            '
            ' Get Compnys where number of directors = 1
            ' and ea was set on last pay
            '
            If objBLLCompanies.GetCompanyOneDirectorEASet(dstCompanies) Then
                ' The prompt appears only when the caller asks for it and at least one company was
                ' found. With vblnShowMessage False, every company found is processed without
                ' asking.
                If dstCompanies.Rows.Count >= 1 And vblnShowMessage Then
                    If dstCompanies.Rows.Count = 1 Then
                        lngMessageBoxResponse = MsgBox("Do you want to clear EA flags for 1 single director company.", vbYesNo)
                    Else
                        lngMessageBoxResponse = MsgBox("Do you want to clear EA flags for " & dstCompanies.Rows.Count & " single director companies.", vbYesNo)
                    End If
                    If lngMessageBoxResponse = vbNo Then
                        blnProcessCompanys = False
                    End If
                End If
                If blnProcessCompanys Then
                    ' Remember the current company so it can be put back after the loop has
                    ' switched CurrentCompany to each processed company in turn.
                    objOLLCompanyOLD = gobjGlobalData.CurrentCompany
                    frmProgress = New frmProgress
                    frmProgress.Focus()
                    frmProgress.StartPosition = FormStartPosition.CenterScreen
                    ' The form and the bar are both widened by 30%; for example, a 300-pixel bar
                    ' becomes CInt(300 * 1.3) = 390.
                    frmProgress.Width = CInt(frmProgress.Width * 1.3)
                    With frmProgress.prgProgress
                        .Width = CInt(.Width * 1.3)
                        .Minimum = 0
                        ' Maximum equals the row count, so lngRecCount fills the bar on the last
                        ' company; with 4 companies the label reads "1 of 4" through "4 of 4".
                        .Maximum = dstCompanies.Rows.Count
                        .Value = 0
                        .Visible = True
                    End With
                    frmProgress.Text = "Unset EA For Single Director Companies"
                    frmProgress.Show()
                    For Each drowCompany In dstCompanies
                        lngRecCount += 1
                        frmProgress.prgProgress.Value = lngRecCount
                        frmProgress.lblInfo.Text = CStr(lngRecCount) & " of " & dstCompanies.Rows.Count
                        frmProgress.lblInfo.Refresh()
                        ' Keep the old EA value before overwriting it, so it can be restored if
                        ' building the document fails.
                        objEnumPrevEA = CType(drowCompany.lngEmploymentAllowance, modEnums.qgEmploymentAllowance)
                        drowCompany.lngEmploymentAllowance = CInt(modEnums.qgEmploymentAllowance.clear_ea)
                        ' When the save fails and returns messages, they are shown in a non-modal
                        ' form and the loop moves on. colMessages is shared by all companies, so
                        ' any such message also stops the submit prompt at the end.
                        If Not objBLLCompanies.SaveRow(drowCompany, lngNewCompanyRecId, colMessages) Then
                            If colMessages.Count > 0 Then
                                frmDisplayBusinessErrors = New NORMEVEX.frmDisplayErrors("Unset EA For Single Directors", True, True,, colMessages)
                                frmDisplayBusinessErrors.Show()
                            End If
                        Else
                            'company rec saved so do remittance changes

                            'set the company rec
                            objOLLCompanies = New VELRERIX.clsCompanys
                            ' Make the saved company current, because the employee lookup and
                            ' SubmitRTIDocument both read gobjGlobalData.CurrentCompany. If the
                            ' select fails, the previously current company stays in place.
                            If gobjVELRERIX.TorteTecSelectEntity("Company", drowCompany.lngPKCompany, objOLLCompanies) Then
                                gobjGlobalData.CurrentCompany = objOLLCompanies.Item(1)

                            End If

                            'get the first employee record from the employees table clean data 
                            objOLLEmployees = New VELRERIX.clsEmployees
                            ' The first employee returned supplies the pay frequency and the
                            ' LastPayWM period for the document. If no employees come back, no
                            ' document is built for this company, but its cleared EA stays saved.
                            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, objOLLEmployees) Then

                                If Not SubmitRTIDocument(qgRTISubmissionTypeEnum.rti_pay_frequency_change, gobjGlobalData.CurrentCompany, objOLLEmployees.Item(1).FKLUPayFrequency, objOLLEmployees.Item(1).LastPayWM, objOLLEmployees.Item(1).LastPayWM, True, False, objOLLEmployees, lngFPSNumber, False, False, blnEmployeesChanged, False, -1) Then
                                    modGeneric.DisplayWarningMessage("Failed to build EPS.")
                                    ' Roll back by writing the previous EA value into the row and
                                    ' saving it again, so the company is not left with EA cleared
                                    ' and no document.
                                    drowCompany.lngEmploymentAllowance = CInt(objEnumPrevEA)
                                    If Not objBLLCompanies.SaveRow(drowCompany, lngNewCompanyRecId, colMessages) Then
                                        If colMessages.Count > 0 Then
                                            frmDisplayBusinessErrors = New NORMEVEX.frmDisplayErrors("Unset EA For Single Directors", True, True,, colMessages)
                                            frmDisplayBusinessErrors.Show()
                                        End If
                                    End If
                                    ' Clearing this flag suppresses the submit prompt after the
                                    ' loop.
                                    blnProcessCompanys = False
                                    Exit For
                                End If
                            End If

                        End If
                    Next

                    frmProgress.Dispose()
                    frmProgress = Nothing

                    ' Restore the company that was current before the run, whether the loop
                    ' finished or stopped early.
                    gobjGlobalData.CurrentCompany = objOLLCompanyOLD
                    '
                    ' All eps's built so submit
                    If colMessages.Count = 0 AndAlso blnProcessCompanys Then
                        ' The submit prompt is offered only when no save produced messages and no
                        ' document build failed.
                        strMessage = "Do you want to submit the EPS's now?"
                        If MessageBox.Show(strMessage, "Submit EPS", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            ' The submission form is shown modally, so this method waits until the
                            ' user closes it.
                            My.Forms.frmSubmission.ShowDialog()
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' The progress form is created only after the old company is remembered, so this test
            ' restores CurrentCompany only once processing had begun.
            If frmProgress IsNot Nothing Then
                frmProgress.Dispose()
                frmProgress = Nothing
                gobjGlobalData.CurrentCompany = objOLLCompanyOLD
            End If
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Loads the company with the given key into CurrentCompany, then refreshes the main form's
    ''' company combo, company text box and tree view. The text box shows the client number when it
    ''' is non-empty and the company name otherwise. If the lookup fails, the form is refreshed with
    ''' whichever company was already current. The function always returns False.
    ''' </summary>
    Public Function SetCompanyInTreeView(vlngPKCompany As Long)

        'Set the Current Company to the selected value
        '

        Dim lngRecCount As Integer
        Dim objOLLCompanies As VELRERIX.clsCompanys
        Dim blnCancel As Boolean = False
        Dim strMessage As String
        Dim lngFPSNumber As Long
        Dim lngLEARNumber As Long
        Dim lngRTINumber As Long
        Dim frmInformation As frmDisplayInformation
        Dim result As DialogResult
        Dim frmAutoEnrolProcessChoice As frmAutoEnrolProcessChoice
        Dim colForms As FormCollection = Application.OpenForms
        Dim frmMain As frmMain
        Dim blnAutoEnrolWizard As Boolean

        Try
            objOLLCompanies = New VELRERIX.clsCompanys
            'get the company object
            If gobjVELRERIX.TorteTecSelectEntity("Company", CInt(vlngPKCompany), objOLLCompanies) Then
                gobjGlobalData.CurrentCompany = objOLLCompanies.Item(1)
            End If

            colForms = Application.OpenForms
            ' The main form is found by name among the open forms, so it must be open; otherwise
            ' the cast yields Nothing and the next line throws, which the Catch displays.
            frmMain = CType(colForms.Item("frmMain"), NORSAVEL.frmMain)

            'Set cbo and tree
            frmMain.cboCompany.Text = (gobjGlobalData.CurrentCompany.CompanyName)
            If Len(gobjGlobalData.CurrentCompany.ClientNumber) > 0 Then
                frmMain.txtCompany.Text = gobjGlobalData.CurrentCompany.ClientNumber
            Else
                frmMain.txtCompany.Text = gobjGlobalData.CurrentCompany.CompanyName
            End If
            frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnCancel
    End Function

    ''' <summary>
    ''' Loads every auto-enrol history record for the employee and returns True at the first one
    ''' whose type and pertinent date both match. Otherwise the result keeps its initial Nothing,
    ''' which for a Boolean is False. Errors are re-raised to the caller.
    ''' </summary>
    Public Function DoesAutoEnrolHistoryTypeExistForEmployeeByPertinentDate(ByVal vlngPKEmployee As Long, vintAutoEnrolType As Integer, vdtmPertinentDate As Date) As Boolean

        'Does the requested auto-enrol history type exist for the employee
        '

        DoesAutoEnrolHistoryTypeExistForEmployeeByPertinentDate = Nothing

        On Error GoTo ERROR_HANDLER

        Dim objOLLAutoEnrolHistories As VELRERIX.clsAutoEnrolHistorys
        Dim objOLLAutoEnrolHistory As VELRERIX.clsAutoEnrolHistory

        objOLLAutoEnrolHistories = New VELRERIX.clsAutoEnrolHistorys

        If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", CInt(vlngPKEmployee), objOLLAutoEnrolHistories) Then
            For Each objOLLAutoEnrolHistory In objOLLAutoEnrolHistories.CollectionObj
                ' The date test is exact equality, including any time part, so a record dated the
                ' same day at a different time does not match.
                If objOLLAutoEnrolHistory.AutoEnrolType = vintAutoEnrolType And objOLLAutoEnrolHistory.PertinentDate = vdtmPertinentDate Then
                    DoesAutoEnrolHistoryTypeExistForEmployeeByPertinentDate = True
                    Exit For
                End If
            Next
        End If

        Exit Function

ERROR_HANDLER:

        ' The error is re-raised so the caller's handler sees it. The source is replaced only when
        ' it is this application's own, so sources from other components are kept.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.DoesAutoEnrolHistoryTypeExistForEmployee"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Returns the first pay in the collection whose pay frequency matches, through robjPay. When
    ''' none matches, robjPay is left as it was passed and the function returns False.
    ''' </summary>
    Public Function ReturnPayRecordForSelectedPeriod(ByRef robjPay As VELRERIX.clsPay, vcolPays As VELRERIX.clsPays, vlngFKLUPayFrequency As Integer) As Boolean

        ReturnPayRecordForSelectedPeriod = Nothing

        On Error GoTo ERROR_HANDLER

        Dim objOLLPay As VELRERIX.clsPay

        For Each objOLLPay In vcolPays.CollectionObj
            If objOLLPay.FKLUPayFrequency = vlngFKLUPayFrequency Then
                robjPay = objOLLPay
                ReturnPayRecordForSelectedPeriod = True
                Exit For
            End If
        Next

        Exit Function

ERROR_HANDLER:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.DoesAutoEnrolHistoryTypeExistForEmployee"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Prompts for a re-enrolment date only when the company has an anniversary stored, allows
    ''' workers to be assessed, is past the point three months before its anniversary, and has no
    ''' re-enrolment date yet. For example, with the anniversary on day D, the prompt first appears
    ''' the day after D minus three months, because the earlier Julian value must be strictly less
    ''' than today's.
    ''' </summary>
    Public Sub ShowReenrolmentForm()

        Dim dtmToday As Date
        Dim objReEnrolmentMF As SysaVio.clsInitialise

        Try
            ' A date at or below the default-value constant counts as unset, so a company with no
            ' anniversary stored never reaches the prompt.
            If gobjGlobalData.CurrentCompany.ThreeYearAnniversary > clsDefaultColumnValues.dtm_DEFAULT_VALUE And
                gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers Then
                dtmToday = Today
                If CDate2Julian(DateAdd(DateInterval.Month, -3, gobjGlobalData.CurrentCompany.ThreeYearAnniversary)) < CDate2Julian(dtmToday) _
                            And gobjGlobalData.CurrentCompany.ReEnrolmentDate <= clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    DisplayInformationMessage("The 3 year Auto Enrolment anniversary is approaching for this company. Please select a re-enrolment date in the following screen")
                    objReEnrolmentMF = New SysaVio.clsInitialise
                    objReEnrolmentMF.Initialise(gobjGlobalData.CurrentCompany.PKCompany)
                    ' The date chosen in the re-enrolment screen is copied onto the in-memory
                    ' current company; nothing in this method saves it.
                    gobjGlobalData.CurrentCompany.ReEnrolmentDate = objReEnrolmentMF._dtmRenenrolmentDate
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Shows the tax-check dialog when the execution log lacks the "#TaxCheckDoNotShowForm" code
    ''' and the pay tax check query returns at least one row. The rows only decide whether the form
    ''' is shown; the table is not passed to it. Errors are displayed rather than raised, and the
    ''' function returns its default value of False.
    ''' </summary>
    Public Function DisplayEmployeesWithIncorrectTax() As Boolean
        '
        'Display Employees With Incorrect Tax
        '
        Dim objExecutionLog As New BRASAVEL.clsExecutionLog
        Dim objBLLPayCheckTax As New BRASAVEL.clsPay
        Dim blnCancel As Boolean = True
        Dim colMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim frmDisplayBusinessErrors As NORMEVEX.frmDisplayErrors
        Dim frmProgress As frmProgress

        Dim objBLLCompany As New BRASAVEL.clsCompany

        Dim dstCompanies As New dstCompany.tblCompanyDataTable

        Dim lngTaxPeriodFPSProcessed As Integer = 0
        Dim lngTaxPeriodFPSIncluded As Integer = 0
        Dim lngTotalCount As Integer = 0

        Dim dstxEmployeesWithTaxProblemsTable As New dstxPayCheckTax.spxSelectCheckTaxForAllEmployeesDataTable
        Dim frmTaxCheck As New NORSAVEL.frmTaxCheck

        On Error GoTo ERROR_HANDLER

        ' When this execution code is in the log, the query is skipped and the form is never
        ' shown.
        If objExecutionLog.IsExecutionCodeInExecutionLog("#TaxCheckDoNotShowForm") = False Then
            If objBLLPayCheckTax.GetRowsPayCheckTax(dstxEmployeesWithTaxProblemsTable) Then
                lngTotalCount = dstxEmployeesWithTaxProblemsTable.Rows.Count()

                If dstxEmployeesWithTaxProblemsTable.Rows.Count() > 0 Then
                    frmTaxCheck.ShowDialog()
                End If

            End If
        End If

        frmTaxCheck.Dispose()
        Exit Function

ERROR_HANDLER:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.DisplayEmployeesWithIncorrectTax"
            End If
            DisplayErrorMessage(Err)
        End With

    End Function

    ''' <summary>
    ''' Maps a one-character code onto four mutually exclusive flags: "A" sets Declaration1, "B"
    ''' Declaration2, "C" Declaration3 and "2" Declaration4, and each clears the other three. Any
    ''' other value leaves all four flags as they were.
    ''' </summary>
    Public Sub SetP46DecalarationByValue(ByRef objP46Declaration As VELRERIX.clsP46Declaration, vstrFieldValue As String)

        On Error GoTo ERROR_HANDLER

        With objP46Declaration
            If vstrFieldValue = "A" Then
                .Declaration1 = True
                .Declaration2 = False
                .Declaration3 = False
                .Declaration4 = False
            ElseIf vstrFieldValue = "B" Then
                .Declaration1 = False
                .Declaration2 = True
                .Declaration3 = False
                .Declaration4 = False
            ElseIf vstrFieldValue = "C" Then
                .Declaration1 = False
                .Declaration2 = False
                .Declaration3 = True
                .Declaration4 = False
            ElseIf vstrFieldValue = "2" Then
                .Declaration1 = False
                .Declaration2 = False
                .Declaration3 = False
                .Declaration4 = True
            End If
        End With

        Exit Sub

ERROR_HANDLER:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetP46DecalarationByValue"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Net pay takes precedence over salary exchange, so a fund with both flags set yields NetPay.
    ''' Basic-rate tax relief is chosen only when neither flag is set.
    ''' </summary>
    Public Function ReturnPensionCalculationOperation(ByVal vobjPensionFund As VELRERIX.clsPensionFund) As GalneRen.AutoEnrolment.Enums.PensionCalculationOperation

        Try

            If vobjPensionFund.NetPayArrangement Then
                ReturnPensionCalculationOperation = GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.NetPay
            ElseIf vobjPensionFund.SalaryExchange Then
                ReturnPensionCalculationOperation = GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.SalaryExchange
            Else
                ReturnPensionCalculationOperation = GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.BasicRateTaxRelief
            End If

        Catch objException As Exception
            Throw objException
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Mirrors the Win32 PROCESS_INFORMATION record: the process and thread handles followed by
    ''' their IDs.
    ''' </summary>
    Private Structure PROCESS_INFORMATION
        Public hProcess As Integer
        Public hThread As Integer
        Public dwProcessID As Integer
        Public dwThreadID As Integer
    End Structure

    ''' <summary>
    ''' Mirrors the Win32 STARTUPINFO record. cb holds the structure's size, and dwFlags selects
    ''' which of the position, size, fill and show-window fields apply.
    ''' </summary>
    Private Structure STARTUPINFO
        Public cb As Integer
        Public lpReserved As String
        Public lpDesktop As String
        Public lpTitle As String
        Public dwX As Integer
        Public dwY As Integer
        Public dwXSize As Integer
        Public dwYSize As Integer
        Public dwXCountChars As Integer
        Public dwYCountChars As Integer
        Public dwFillAttribute As Integer
        Public dwFlags As Integer
        Public wShowWindow As Short
        Public cbReserved2 As Short
        Public lpReserved2 As Integer
        Public hStdInput As Integer
        Public hStdOutput As Integer
        Public hStdError As Integer
    End Structure

End Module
