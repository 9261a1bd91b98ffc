' Maintains a company's divisions, departments, locations and GL codes on the four pages of
' tabDivDepLocGL, using index 0 for divisions, 1 for departments, 2 for locations and 3 for GL
' codes. An insert copies the tab's text boxes into a new object, validates it, inserts it and
' writes an audit row. An update runs UpdateData, which opens a transaction, saves the form's
' current record for the selected tab, releases the company lock, and then commits or rolls back.
' When validation fails, the failing property name is matched to a tagged control, and
' SetFocusByTagDetails selects that control's tab and focuses it. The shared form state includes
' mobjCompany, the current entity objects, and the Populated and Dirty flags.
#Region "Options"
Option Strict Off
Option Explicit On
#End Region

Imports VELRERIX
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modMain

Partial Friend Class frmDivDepLoc
    Inherits System.Windows.Forms.Form
#Region "Insert"
    ''' <summary>
    ''' Builds a new location from the Locations tab, validates it, inserts it and audits it. The
    ''' function returns True only when TorteTecInsertEntity reports success, and a validation
    ''' failure that leaves blnOK False returns False without any insert.
    ''' </summary>
    Private Function InsertLocation() As Boolean
        On Error GoTo ErrLabel

        Dim objLocation As VELRERIX.clsLocation
        Dim objTALMEVIKError As VELRERIX.clsTALMEVIKErrors
        Dim ctlErrorControl As Control
        Dim blnOK As Boolean
        Dim intTab As Integer

        ' The object is new on every call, so the inserted row holds only what
        ' CopyControlsToLocationObject puts into it, plus the class's own defaults.
        objLocation = New VELRERIX.clsLocation

        If CopyControlsToLocationObject(objLocation) = True Then
            'Validate the object here
            objTALMEVIKError = New VELRERIX.clsTALMEVIKErrors
            ' blnOK is passed into DisplayTorteTec2ValidationErrors below. Its value after that call
            ' decides whether the insert still goes ahead.
            If gobjVELRERIX.TorteTecValidateLocation(objLocation, objTALMEVIKError) = True Then
                blnOK = True
            Else
                InsertLocation = False
                Call DisplayTorteTec2ValidationErrors(objTALMEVIKError, "Insert new", blnOK, False, False)
                ' Only the first entry of the error collection, item 1, decides whether focus
                ' moves, and only when that entry has Error importance. Lesser importances leave
                ' focus where it is.
                If objTALMEVIKError(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                    'Set the focus to the control with the problem
                    ctlErrorControl = Nothing
                    ' ctlErrorControl is cleared first so that it holds only what this lookup
                    ' yields for the failing property. Focus moves only when the lookup returns
                    ' True.
                    If GetControlFromTagProperty(objTALMEVIKError(1).ErrorPropertyName, Me, ctlErrorControl, intTab) = True Then
                        Call SetFocusByTagDetails(ctlErrorControl, intTab)
                    End If
                End If
            End If
        Else
            blnOK = False
        End If

        If blnOK = True Then
            ' The insert result becomes the function result. This replaces the False set in the
            ' validation branch when DisplayTorteTec2ValidationErrors left blnOK True.
            InsertLocation = _
                gobjVELRERIX.TorteTecInsertEntity( _
                    "Location", objLocation, -1)
            ' The audit row is written only after a successful insert, with the current company
            ' and the action "INSERT", so a failed insert writes no audit entry.
            If InsertLocation Then Call WriteAuditLocation(gobjGlobalData.CurrentCompany, objLocation, "INSERT")
        End If

        objLocation = Nothing

        Exit Function

' Errors raised in this project carry the source "NORSAVEL". The first handler to catch one writes
' in its own procedure name and re-raises. Outer handlers no longer match that source and leave it
' alone, so the caller sees where the error started, while errors from other components keep their
' own source.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.InsertLocation"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Follows the same flow as InsertLocation for a GL code: it copies the GL tab fields into a
    ''' new object, validates it with TorteTecValidateGeneralLedger, inserts it as "GeneralLedger"
    ''' and audits it with WriteAuditGeneralLedger.
    ''' </summary>
    Private Function InsertGLCodes() As Boolean
        On Error GoTo ErrLabel

        Dim objGeneralLedger As VELRERIX.clsGeneralLedger
        Dim objTALMEVIKError As VELRERIX.clsTALMEVIKErrors
        Dim ctlErrorControl As Control
        Dim blnOK As Boolean
        Dim intTab As Integer

        objGeneralLedger = New VELRERIX.clsGeneralLedger

        If CopyControlsToGeneralLedgerObject(objGeneralLedger) = True Then
            'Validate the object here
            objTALMEVIKError = New VELRERIX.clsTALMEVIKErrors
            If gobjVELRERIX.TorteTecValidateGeneralLedger(objGeneralLedger, objTALMEVIKError) = True Then
                blnOK = True
            Else
                InsertGLCodes = False
                ' As in InsertLocation, blnOK is False going into this call, and its value
                ' afterwards decides whether the insert below still runs.
                Call DisplayTorteTec2ValidationErrors(objTALMEVIKError, "Insert new", blnOK, False, False)
                If objTALMEVIKError(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                    'Set the focus to the control with the problem
                    ctlErrorControl = Nothing
                    If GetControlFromTagProperty(objTALMEVIKError(1).ErrorPropertyName, Me, ctlErrorControl, intTab) = True Then
                        Call SetFocusByTagDetails(ctlErrorControl, intTab)
                    End If
                End If
            End If
        Else
            blnOK = False
        End If

        If blnOK = True Then
            InsertGLCodes = _
                gobjVELRERIX.TorteTecInsertEntity( _
                    "GeneralLedger", objGeneralLedger, -1)
            ' The audit is written only when the insert succeeded.
            If InsertGLCodes Then Call WriteAuditGeneralLedger(gobjGlobalData.CurrentCompany, objGeneralLedger, "INSERT")
        End If

        objGeneralLedger = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.InsertGLCodes"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region
#Region "Update"
    ''' <summary>
    ''' Saves the record on the selected tab inside one transaction and then releases the company
    ''' lock. The function returns True only if the tab's update succeeded and the commit succeeded.
    ''' </summary>
    Private Function UpdateData() As Boolean
        On Error GoTo ErrLabel

        Dim strProcess As String
        Dim blnOK As Boolean
        Dim strRecordInUseBy As String
        Dim datDateLocked As Date

        ' This starting value is replaced at once by the result of TorteTecBeginTransaction, so a
        ' failed begin leaves blnOK False.
        blnOK = True
        strProcess = ""

        'Open the transaction
        blnOK = gobjVELRERIX.TorteTecBeginTransaction
        If blnOK = True Then
            'First update whatever is on screen for the tabs
            Select Case tabDivDepLocGL.SelectedIndex
                Case 0
                    If UpdateDivisions(mobjCompany.PKCompany) = True Then
                        blnOK = True
                    Else
                        blnOK = False
                        ' strProcess stays empty on a tab failure because each Update function has
                        ' already shown its own message. An empty strProcess suppresses a second
                        ' message at the end.
                        strProcess = ""
                    End If
                Case 1
                    If UpdateDepartments(mobjCompany.PKCompany) = True Then
                        blnOK = True
                    Else
                        blnOK = False
                        strProcess = ""
                    End If
                Case 2
                    If UpdateLocations(mobjCompany.PKCompany) = True Then
                        blnOK = True
                    Else
                        blnOK = False
                        strProcess = ""
                    End If
                Case 3
                    If UpdateGLCodes(mobjCompany.PKCompany) = True Then
                        blnOK = True
                    Else
                        blnOK = False
                        strProcess = ""
                    End If
            End Select

            'Now unlock the company
            strRecordInUseBy = gobjGlobalData.CurrentUser.UserName
            If _
                LockUnlockCompany( _
                        CInt(mobjCompany.PKCompany), _
                        VELRERIX.clsQTACBL.TorteTecRecLockEnum.qgRecUnLock, _
                        strRecordInUseBy, _
                        datDateLocked) = True Then
                'Unlock the company successful so update the local copy
                With mobjCompany
                    ' The form's copy of the company is cleared so that it matches the released
                    ' lock, and DateNotDefined stands in as the empty lock date.
                    .Locked = False
                    .LockedBy = ""
                    .LockedDate = DateNotDefined()
                End With
            Else
                'Someone else is working on this record
                DisplayWarningMessage( _
                    "Company record was locked by " & strRecordInUseBy & " at " & datDateLocked & ".")
            End If

            ' A success commits and any failure rolls back. A failed commit turns the result False
            ' and reports it, a failed rollback reports it, and a successful rollback leaves
            ' strProcess empty.
            If blnOK = True Then
                If gobjVELRERIX.TorteTecCommitTransaction = False Then
                    strProcess = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then
                    strProcess = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If
        Else
            strProcess = "Failed to open transaction"
        End If

        ' If the begin fails, blnOK is False and strProcess is "Failed to open transaction", so
        ' the message shows and False is returned. If a tab update fails and the rollback
        ' succeeds, blnOK is False and strProcess is "", so nothing more is shown.
        If blnOK = False And strProcess <> "" Then
            DisplayInformationMessage(strProcess)
        End If

        UpdateData = blnOK

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.UpdateData"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Saves the form's current division, mobjDivision, after checking that the company has at
    ''' least one division. Only the count of the loaded collection is read here. The function
    ''' returns True only when validation allows the save, TorteTecUpdateEntity succeeds and
    ''' UpdateDivisionLogo succeeds.
    ''' </summary>
    Private Function UpdateDivisions(ByVal vlngPKCompany As Integer) As Boolean
        On Error GoTo ErrLabel

        Dim objDivisions As VELRERIX.clsDivisions
        Dim objDivision As VELRERIX.clsDivision
        Dim objTALMEVIKError As VELRERIX.clsTALMEVIKErrors
        Dim ctlErrorControl As Control
        Dim blnValidate As Boolean
        Dim intTab As Integer

        objDivisions = New VELRERIX.clsDivisions

        'Get all the divisions for the company
        UpdateDivisions = _
            gobjVELRERIX.TorteTecSelectEntity( _
                "DivisionsForCompany", vlngPKCompany, objDivisions)

        If UpdateDivisions = True Then
            'Has anything been returned
            Select Case objDivisions.Count
                ' With zero divisions the function reports this and returns False without
                ' validating, which makes UpdateData roll back.
                Case 0
                    'No divisions to update
                    DisplayInformationMessage("There are no Divisions for the current Company.")
                    UpdateDivisions = False
                Case Else
                    'Get the current division
                    objDivision = mobjDivision
                    With objDivision
                        ' A row whose portal status is Sent moves to SendAndUpdate before it is
                        ' saved, and rows in any other status keep theirs. Because the test acts
                        ' only on Sent, repeating this step, as the CopyControlsTo functions also
                        ' do, still ends at SendAndUpdate.
                        If .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End With

                    'Validate the Division
                    objTALMEVIKError = New VELRERIX.clsTALMEVIKErrors
                    If gobjVELRERIX.TorteTecValidateDivision(objDivision, objTALMEVIKError) = True Then
                        blnValidate = True
                    Else
                        ' blnValidate is False going into this call, and its value afterwards
                        ' decides whether the update still goes ahead.
                        Call DisplayTorteTec2ValidationErrors(objTALMEVIKError, "Update existing", blnValidate, False, False)
                        If objTALMEVIKError(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                            'Set the focus to the control with the problem
                            ctlErrorControl = Nothing
                            If _
                                GetControlFromTagProperty( _
                                        objTALMEVIKError(1).ErrorPropertyName, _
                                        Me, ctlErrorControl, intTab) = True Then
                                Call SetFocusByTagDetails(ctlErrorControl, intTab)
                                UpdateDivisions = False
                            End If
                        End If
                    End If
                    If blnValidate = True Then
                        UpdateDivisions = _
                            gobjVELRERIX.TorteTecUpdateEntity( _
                                "Division", objDivision)
                        ' AndAlso means the logo is written only after the division row saves. A
                        ' failed logo write turns the result False, and UpdateData then rolls
                        ' back.
                        If UpdateDivisions = True AndAlso UpdateDivisionLogo(objDivision.PKDivision, txtDivisionLogo.Text) = True Then
                            UpdateDivisions = True
                        Else
                            UpdateDivisions = False
                        End If
                    Else
                        UpdateDivisions = False
                    End If

                    objDivision = Nothing
                    objTALMEVIKError = Nothing
            End Select
        Else
            ' A failed select has already set the result False through TorteTecSelectEntity, so
            ' only the message is added here.
            DisplayInformationMessage("Problem reading data.")
        End If

        objDivisions = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.UpdateDivisions"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Follows the same steps as UpdateDivisions for mobjDepartment, without the logo: a count
    ''' check, the portal status change, validation, then TorteTecUpdateEntity on "Department".
    ''' </summary>
    Private Function UpdateDepartments(ByVal vlngPKCompany As Integer) As Boolean
        On Error GoTo ErrLabel

        Dim objDepartments As VELRERIX.clsDepartments
        Dim objDepartment As VELRERIX.clsDepartment
        Dim objTALMEVIKError As VELRERIX.clsTALMEVIKErrors
        Dim ctlErrorControl As Control
        Dim blnValidate As Boolean
        Dim intTab As Integer

        objDepartments = New VELRERIX.clsDepartments

        'Get all the Departments for the company
        UpdateDepartments = _
            gobjVELRERIX.TorteTecSelectEntity( _
                "DepartmentsForCompany", vlngPKCompany, objDepartments)

        If UpdateDepartments = True Then
            'Has anything been returned
            Select Case objDepartments.Count
                Case 0
                    'No Departments to update
                    DisplayInformationMessage("There are no Departments for the current Company.")
                    ' An empty department list returns False, so UpdateData rolls back the
                    ' transaction.
                    UpdateDepartments = False
                Case Else
                    'Get the current department
                    objDepartment = mobjDepartment
                    With objDepartment
                        If .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End With

                    'Validate the Department
                    objTALMEVIKError = New VELRERIX.clsTALMEVIKErrors
                    If gobjVELRERIX.TorteTecValidateDepartment(objDepartment, objTALMEVIKError) = True Then
                        blnValidate = True
                    Else
                        ' The update still runs after this call if
                        ' DisplayTorteTec2ValidationErrors leaves blnValidate True.
                        Call DisplayTorteTec2ValidationErrors(objTALMEVIKError, "Update existing", blnValidate, False, False)
                        If objTALMEVIKError(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                            'Set the focus to the control with the problem
                            ctlErrorControl = Nothing
                            If _
                                GetControlFromTagProperty( _
                                        objTALMEVIKError(1).ErrorPropertyName, _
                                        Me, ctlErrorControl, intTab) = True Then
                                Call SetFocusByTagDetails(ctlErrorControl, intTab)
                                UpdateDepartments = False
                            End If
                        End If
                    End If

                    If blnValidate = True Then
                        ' The function result is exactly what TorteTecUpdateEntity returns.
                        UpdateDepartments = _
                            gobjVELRERIX.TorteTecUpdateEntity( _
                                "Department", objDepartment)
                    Else
                        UpdateDepartments = False
                    End If

                    objDepartment = Nothing
                    objTALMEVIKError = Nothing
            End Select
        Else
            DisplayInformationMessage("Problem reading data.")
        End If

        objDepartments = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.UpdateDepartments"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Follows the same steps as UpdateDepartments for the form's current mobjLocation, saved as
    ''' "Location".
    ''' </summary>
    Private Function UpdateLocations(ByVal vlngPKCompany As Integer) As Boolean
        On Error GoTo ErrLabel

        Dim objLocations As VELRERIX.clsLocations
        Dim objLocation As VELRERIX.clsLocation
        Dim objTALMEVIKError As VELRERIX.clsTALMEVIKErrors
        Dim ctlErrorControl As Control
        Dim blnValidate As Boolean
        Dim intTab As Integer

        objLocations = New VELRERIX.clsLocations

        'Get all the Locations for the company
        UpdateLocations = _
            gobjVELRERIX.TorteTecSelectEntity( _
                "LocationsForCompany", vlngPKCompany, objLocations)

        If UpdateLocations = True Then
            'Has anything been returned
            Select Case objLocations.Count
                Case 0
                    'No Locations to update
                    DisplayInformationMessage("There are no Locations for the current Company.")
                    ' With no locations the function returns False without validating, and the
                    ' transaction is rolled back.
                    UpdateLocations = False
                Case Else
                    'Get the current Location
                    objLocation = mobjLocation
                    With objLocation
                        If .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End With

                    'Validate the Location
                    objTALMEVIKError = New VELRERIX.clsTALMEVIKErrors
                    ' Validation here uses the same TorteTecValidateLocation check as an insert.
                    If gobjVELRERIX.TorteTecValidateLocation(objLocation, objTALMEVIKError) = True Then
                        blnValidate = True
                    Else
                        Call DisplayTorteTec2ValidationErrors(objTALMEVIKError, "Update existing", blnValidate, False, False)
                        If objTALMEVIKError(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                            'Set the focus to the control with the problem
                            ctlErrorControl = Nothing
                            If _
                                GetControlFromTagProperty( _
                                        objTALMEVIKError(1).ErrorPropertyName, _
                                        Me, ctlErrorControl, intTab) = True Then
                                Call SetFocusByTagDetails(ctlErrorControl, intTab)
                                UpdateLocations = False
                            End If
                        End If
                    End If
                    If blnValidate = True Then
                        ' The function result is exactly what TorteTecUpdateEntity returns for
                        ' "Location".
                        UpdateLocations = _
                            gobjVELRERIX.TorteTecUpdateEntity( _
                                "Location", objLocation)
                    Else
                        UpdateLocations = False
                    End If

                    objLocation = Nothing
                    objTALMEVIKError = Nothing
            End Select
        Else
            DisplayInformationMessage("Problem reading data.")
        End If

        objLocations = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.UpdateLocations"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Follows the same steps as UpdateDepartments for mobjGeneralLedger, except that this path has
    ''' no portal status step.
    ''' </summary>
    Private Function UpdateGLCodes(ByVal vlngPKCompany As Integer) As Boolean
        On Error GoTo ErrLabel

        Dim objGeneralLedgers As VELRERIX.clsGeneralLedgers
        Dim objGeneralLedger As VELRERIX.clsGeneralLedger
        Dim objTALMEVIKError As VELRERIX.clsTALMEVIKErrors
        Dim ctlErrorControl As Control
        Dim blnValidate As Boolean
        Dim intTab As Integer

        objGeneralLedgers = New VELRERIX.clsGeneralLedgers

        'Get all the GL Codes for the company
        UpdateGLCodes = _
            gobjVELRERIX.TorteTecSelectEntity( _
                "GLCodesForCompany", vlngPKCompany, objGeneralLedgers)

        If UpdateGLCodes = True Then
            'Has anything been returned
            Select Case objGeneralLedgers.Count
                Case 0
                    'No GL Codes to update
                    DisplayInformationMessage("There are no GL Codes for the current Company.")
                    ' An empty GL code list returns False, so UpdateData rolls back.
                    UpdateGLCodes = False
                Case Else
                    'Get the current GL Code
                    objGeneralLedger = mobjGeneralLedger

                    'Validate the GL Code
                    objTALMEVIKError = New VELRERIX.clsTALMEVIKErrors
                    If gobjVELRERIX.TorteTecValidateGeneralLedger(objGeneralLedger, objTALMEVIKError) = True Then
                        blnValidate = True
                    Else
                        Call DisplayTorteTec2ValidationErrors(objTALMEVIKError, "Update existing", blnValidate, False, False)
                        If objTALMEVIKError(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                            'Set the focus to the control with the problem
                            ctlErrorControl = Nothing
                            If _
                                GetControlFromTagProperty( _
                                        objTALMEVIKError(1).ErrorPropertyName, _
                                        Me, ctlErrorControl, intTab) = True Then
                                Call SetFocusByTagDetails(ctlErrorControl, intTab)
                                UpdateGLCodes = False
                            End If
                        End If
                    End If

                    If blnValidate = True Then
                        ' The function result is exactly what TorteTecUpdateEntity returns for
                        ' "GeneralLedger".
                        UpdateGLCodes = _
                            gobjVELRERIX.TorteTecUpdateEntity( _
                                "GeneralLedger", objGeneralLedger)
                    Else
                        UpdateGLCodes = False
                    End If

                    objTALMEVIKError = Nothing
                    objGeneralLedger = Nothing
                    objTALMEVIKError = Nothing
            End Select
        Else
            DisplayInformationMessage("Problem reading data.")
        End If

        objGeneralLedgers = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.UpdateGLCodes"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region
#Region "Copy Controls to objects"
    ''' <summary>
    ''' Copies the Divisions tab into the given division. It ties the division to the current
    ''' company, marks it modifiable and trims each text, so that "  North " is stored as "North".
    ''' The function either returns True or raises, with no False path.
    ''' </summary>
    Private Function CopyControlsToDivisionObject(ByRef robjDivision As VELRERIX.clsDivision) As Boolean
        On Error GoTo ErrLabel

        With robjDivision
            .FKCompany = mobjCompany.PKCompany
            'Should already be the correct PKDivision
            .Modifiable = True
            .DivisionName = Trim(txtDivisionDescription.Text)
            .ShortCode = Trim(txtDivisionShortCode.Text)
            .DivisionGLCode = Trim(txtDivisionGLCode.Text)
            ' Divisions are the only entity here that carries a logo path, and UpdateDivisions
            ' passes the same text box to UpdateDivisionLogo.
            .LogoLocation = Trim(txtDivisionLogo.Text)
            If .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
        End With

        CopyControlsToDivisionObject = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.CopyControlsToDivisionObject"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Copies the Departments tab into the given department in the same way as
    ''' CopyControlsToDivisionObject, with trimmed texts and the same portal status change.
    ''' </summary>
    Private Function CopyControlsToDepartmentObject(ByRef robjDepartment As VELRERIX.clsDepartment) As Boolean
        On Error GoTo ErrLabel

        With robjDepartment
            .FKCompany = mobjCompany.PKCompany
            'Should already be the correct PKDepartment
            .Modifiable = True
            .DepartmentName = Trim(txtDepartmentDescription.Text)
            .ShortCode = Trim(txtDepartmentShortCode.Text)
            .DepartmentGLCode = Trim(txtDepartmentGLCode.Text)
            If .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
        End With

        CopyControlsToDepartmentObject = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.CopyControlsToDepartmentObject"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Copies the Locations tab into the given location and follows the same rules: the current
    ''' company, modifiable set, trimmed text and the Sent to SendAndUpdate change. InsertLocation
    ''' relies on it.
    ''' </summary>
    Private Function CopyControlsToLocationObject(ByRef robjLocation As VELRERIX.clsLocation) As Boolean
        On Error GoTo ErrLabel

        With robjLocation
            .FKCompany = mobjCompany.PKCompany
            'Should already be the correct PKLocation
            .Modifiable = True
            .LocationName = Trim(txtLocationDescription.Text)
            .ShortCode = Trim(txtLocationShortCode.Text)
            .LocationGLCode = Trim(txtLocationGLCode.Text)
            If .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
        End With

        CopyControlsToLocationObject = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.CopyControlsToLocationObject"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Copies the GL tab into the given ledger object. Unlike the other copy functions, it sets no
    ''' portal status.
    ''' </summary>
    Private Function CopyControlsToGeneralLedgerObject(ByRef robjGeneralLedger As VELRERIX.clsGeneralLedger) As Boolean
        On Error GoTo ErrLabel

        With robjGeneralLedger
            ' The company key goes through CInt, unlike the other copy functions, which assign it
            ' directly.
            .FKCompany = CInt(mobjCompany.PKCompany)
            'Should already be the correct PKGeneralLedger
            .Modifiable = True
            .GLCode = Trim(txtGLCode.Text)
            .GLDescription = Trim(txtGLCodeDescription.Text)
        End With

        CopyControlsToGeneralLedgerObject = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.CopyControlsToGeneralLedgerObject"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region
#Region "Clear controls"
    ''' <summary>
    ''' Blanks the description and short code fields of the selected tab, plus the logo on
    ''' Divisions, and moves focus to the first field. FormClosing uses it when there are no records
    ''' to reload.
    ''' </summary>
    Public Sub ClearCurrentTabControls()
        On Error GoTo ErrLabel

        Dim blnPopulated As Boolean

        'Save the current state of the populated flag
        blnPopulated = Populated
        'Stop the clearing of the controls from setting the dirty flag
        Populated = False

        ' Each case calls EnableRecord with its qgEntity value first, then clears and focuses the
        ' fields. An index outside 0 to 3 changes nothing.
        Select Case tabDivDepLocGL.SelectedIndex
            Case 0
                Call EnableRecord(qgEntity.qgEntityDivision)
                txtDivisionDescription.Text = ""
                txtDivisionShortCode.Text = ""
                txtDivisionLogo.Text = ""
                txtDivisionDescription.Focus()
            Case 1
                Call EnableRecord(qgEntity.qgEntityDepartment)
                txtDepartmentDescription.Text = ""
                txtDepartmentShortCode.Text = ""
                txtDepartmentDescription.Focus()
            Case 2
                Call EnableRecord(qgEntity.qgEntityLocation)
                txtLocationDescription.Text = ""
                txtLocationShortCode.Text = ""
                txtLocationDescription.Focus()
            Case 3
                Call EnableRecord(qgEntity.qgEntityGLCodes)
                txtGLCode.Text = ""
                txtGLCodeDescription.Text = ""
                txtGLCode.Focus()
        End Select

        ' Restoring the saved flag lets later edits mark the form dirty again, exactly as before
        ' the clear.
        Populated = blnPopulated

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.ClearCurrentTabControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
#End Region
#Region "Set focus"
    ''' <summary>
    ''' Brings a control into view and focuses it. A vlngtab of -1 leaves the tab strip alone. Any
    ''' other value enables that tab and selects it first, because a control on a tab page that is
    ''' not shown cannot take focus.
    ''' </summary>
    Private Function SetFocusByTagDetails(ByRef rctlCurrent As Control, ByVal vlngtab As Integer) As Boolean
        On Error GoTo ErrLabel

        If vlngtab <> -1 Then
            Call EnableTabs(vlngtab)
            tabDivDepLocGL.SelectedIndex = vlngtab
        End If

        rctlCurrent.Focus()

        SetFocusByTagDetails = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.SetFocusByTagDetails"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region
#Region "Form events"
    ''' <summary>
    ''' When the form closes with unsaved changes, asks the user to confirm losing them. A Yes
    ''' releases the company lock in update mode, restores or clears the fields, tidies the form and
    ''' lets the close proceed. A No cancels the close, and a form with no changes is simply tidied.
    ''' Errors are displayed here instead of being re-raised.
    ''' </summary>
    Private Sub frmDivDepLoc_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrLabel

        Dim varAnswer As Integer
        Dim strMessage, strRecordInUseBy As String
        Dim datDateLocked As Date
        Dim intTabSelected As Integer
        Dim intNumberOfRecords As Integer

        If Dirty = True Then
            'Get the selected tab
            intTabSelected = tabDivDepLocGL.SelectedIndex

            ' With list entry "Main" on tab 1, the message reads "Are you sure you want to lose
            ' changes you have made to company: Main Departments ?".
            strMessage = "Are you sure you want to lose changes you have made to company: " & Trim(GetItemStringNET(lstCompany, lstCompany.SelectedIndex))

            Select Case intTabSelected
                Case 0
                    'Division
                    intNumberOfRecords = mcolDivisions.Count
                    strMessage = strMessage & " Divisions ?"
                Case 1
                    'Department
                    intNumberOfRecords = mcolDepartments.Count
                    strMessage = strMessage & " Departments ?"
                Case 2
                    'Location
                    intNumberOfRecords = mcolLocations.Count
                    strMessage = strMessage & " Locations ?"
                Case 3
                    'GLCodes
                    intNumberOfRecords = mcolGeneralLedgers.Count
                    strMessage = strMessage & " GL Codes ?"
            End Select

            varAnswer = _
                MsgBox( _
                    strMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                    gobjGlobalData.CurrentVariant.ApplicationTitle)

            If varAnswer = MsgBoxResult.Yes Then
                ' Only update mode releases the company lock here. A failed unlock only warns, and
                ' the close still proceeds.
                If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
                    strRecordInUseBy = gobjGlobalData.CurrentUser.UserName
                    If _
                        LockUnlockCompany( _
                                CInt(mobjCompany.PKCompany), _
                                VELRERIX.clsQTACBL.TorteTecRecLockEnum.qgRecUnLock, _
                                strRecordInUseBy, _
                                datDateLocked) = True Then
                        'Unlock the company successful so update the local copy
                        With mobjCompany
                            .Locked = False
                            .LockedBy = ""
                            .LockedDate = DateNotDefined()
                        End With
                    Else
                        'Someone else is working on this record
                        DisplayWarningMessage( _
                            "Company record was locked by " & strRecordInUseBy & " at " & datDateLocked & ".")
                    End If
                End If
                ' With records present, PopulateCurrentCompany reloads the selected company so
                ' that the discarded edits are replaced. With none there is nothing to reload, so
                ' the fields are cleared.
                If intNumberOfRecords > 0 Then
                    'Repopulate the current record
                    Call PopulateCurrentCompany(lstCompany.SelectedIndex)
                Else
                    'Now clear the controls as they can't be repopulated
                    Call ClearCurrentTabControls()
                End If

                TidyForm()
                e.Cancel = False
            Else
                ' Cancelling keeps the form open with the edits and the Dirty flag intact.
                e.Cancel = True
            End If
        Else
            TidyForm()
        End If

        Exit Sub

ErrLabel:
        With Err()
            ' The source is set to "frmDivDepLoc.Form_Unload", and that is the name the error
            ' message shows for this handler.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.Form_Unload"
            DisplayErrorMessage(Err)
        End With
    End Sub
    ''' <summary>
    ''' All setup is left to Initialise. Any error it raises is shown to the user and is not passed
    ''' on, so the form still loads.
    ''' </summary>
    Private Sub frmDivDepLoc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        Initialise()

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.Form_Load"
            DisplayErrorMessage(Err)
        End With
    End Sub
    Private Sub frmDivDepLoc_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
#End Region
#Region "Command button events"
    ''' <summary>
    ''' The Add New button forwards to ModificationActions with the AddNew action. Errors are
    ''' displayed here because this is the top of the call chain.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click
        On Error GoTo ErrLabel

        Call ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionAddNew)

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.cmdAddNew_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub
    ''' <summary>
    ''' The Delete button forwards to ModificationActions with the Delete action, and errors are
    ''' displayed rather than raised.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        On Error GoTo ErrLabel

        Call ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionDelete)

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDivDepLoc.cmdDelete_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub
#End Region
End Class
