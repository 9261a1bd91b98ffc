' Lists the companies the current user may view and, on request, writes one
' exclamation-mark-delimited text file per selected company into a datafiles folder under the
' application directory, with one line per employee pay record. Loading the form runs Initialise,
' which fills the company list through PopulateForm and PopulateCompanyList and then sets the
' Populated and Dirty flags, in that order. The select-all, deselect-all and invert buttons only
' change the list's selection, and Export reads that selection back item by item to get each
' company's key. Most routines label errors with their own name and raise them again, while the
' load, close and export handlers show the message instead.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports System.IO
Imports NORSAVEL.clsGenericNET
Imports VELRERIX.clsQTACBL

Friend Class frmHMRC
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmDefaultUserManagement"
    Private Const mbln_DEBUG_MODE As Boolean = False

    '------------------------------------------------------------------------------------
    'Form variables
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Stays False while the controls are being filled, so the Dirty setter ignores every
    ''' assignment until Initialise sets this to True.
    ''' </summary>
    Private mblnPopulated As Boolean

    'Form specific variables
    Private mlngStartPKCompany As Integer
    ''' <summary>
    ''' Changed only through the ModificationMode property; the Dirty setter switches it to update
    ''' mode whenever the form is marked clean after population.
    ''' </summary>
    Private mlngModificationMode As modEnums.qgModificationModeEnum

    'Form collections
    Private mobjDefaultUserManagement As clsDefaultUserManagement
    Private mobjUser As clsUser

    Private mstrDatabaseFileSpec As String
    ''' <summary>
    ''' Rebuilt as a new collection on each PopulateCompanyList call from the companies the current
    ''' user may view.
    ''' </summary>
    Private mcolCompanys As clsCompanys
    ''' <summary>
    ''' Also serves as the loop variable in PopulateCompanyList, which afterwards resets it to the
    ''' collection's Item(1) rather than leaving it on the last company visited.
    ''' </summary>
    Private mobjCompany As clsCompany

    '------------------------------------------------------------------------------------
    Private Enum qgFormStateEnum
        ''' <summary>
        ''' The state values are passed to EnableControls by the Dirty setter: default when the form
        ''' is clean, modification when it has unsaved changes.
        ''' </summary>
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum


    '------------------------------------------------------------------------------------
    Public Property Populated() As Boolean
        Get
            ' Initialise clears this before filling the controls and sets it again afterwards.
            Populated = mblnPopulated

        End Get
        Set(ByVal rblnPopulated As Boolean)
            mblnPopulated = rblnPopulated

        End Set
    End Property
    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode

        End Get
        Set(ByVal rlngModificationMode As modEnums.qgModificationModeEnum)
            mlngModificationMode = rlngModificationMode

        End Set
    End Property

    '------------------------------------------------------------------------------------
    Public Property Dirty() As Boolean
        Get

            Dirty = mblnDirty

        End Get
        Set(ByVal rblnDirty As Boolean)
            ' Errors inside the setter are relabelled and raised to the caller rather than shown
            ' here.
            On Error GoTo PropertyErrorHandler

            Dim lenumState As qgFormStateEnum

            ' Before population the whole block is skipped, so mblnDirty keeps its old value and
            ' the control state and modification mode are left alone.
            If Populated = True Then
                If mblnDirty = False Then
                    If rblnDirty = True Then
                    End If
                End If
                ' Worked case: after population, Dirty = False gives the default state and update
                ' mode, while Dirty = True gives the modification state and leaves the mode as it
                ' was.
                If rblnDirty = True Then
                    lenumState = qgFormStateEnum.qgFormStateModification
                Else
                    lenumState = qgFormStateEnum.qgFormStateDefault
                    ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate

                End If

                ' The flag is stored before EnableControls runs, so the control update sees the
                ' new value.
                mblnDirty = rblnDirty

                EnableControls(lenumState)

            End If

            Exit Property

PropertyErrorHandler:

            With Err
                ' Only errors whose Source is the project name (compared in upper case) are
                ' relabelled, so an error already labelled by a deeper routine keeps that first
                ' label as it passes up.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmDefaultUserManagement.Dirty (Property Let)"

                End If
                ' Raising again with the same number and description hands the error to the
                ' caller's handler.
                .Raise(Err.Number, .Source, Err.Description)

            End With

        End Set
    End Property

    '------------------------------------------------------------------------------------
    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel

        'Bypass reentrant code
        Populated = False

        Call DisplayFormIcon(Me)

        'Controls initialisation
        Call PopulateForm()

        'Flags initialisation
        Populated = True
        ' Populated is already True here, so this assignment takes effect, selecting the default
        ' state and update mode; doing it before the previous line would be ignored.
        Dirty = False

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.Initialise"

            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    '------------------------------------------------------------------------------------
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo ErrLabel

        ' The state chosen by the Dirty setter arrives here; both branches currently leave the
        ' controls as they are.
        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault

            Case qgFormStateEnum.qgFormStateModification

        End Select

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.EnableControls"

            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    '------------------------------------------------------------------------------------
    Private Sub TidyForm()

        On Error GoTo ErrLabel

        'Collections clean-up

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.TidyForm"

            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    '------------------------------------------------------------------------------------
    Private Function LockUnlockUser(ByVal vlngPKUser As Object, ByVal vlngAction As clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean

        On Error GoTo ErrLabel

        ' Returns whatever the shared data object reports for the given user key and action; the
        ' user name and lock date arguments are not passed on.
        LockUnlockUser = gobjVELRERIX.TorteTecLockUnlockUser(vlngPKUser, vlngAction)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.LockUnlockUser"

            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    '------------------------------------------------------------------------------------
    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        'Populate collections and objects
        'Populate controls
        Call PopulateCompanyList()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.PopulateForm"

            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    '------------------------------------------------------------------------------------
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo ErrLabel

        Call Close()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.cmdClose_Click"

            End If
            ' Handlers raised by the form itself end the error chain, so the message is shown
            ' instead of being raised further.
            Call DisplayErrorMessage(Err)

        End With

    End Sub

    Private Sub cmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click

        On Error GoTo ErrLabel

        ' Errors raised inside Export, after it has closed any open writer, arrive here and are
        ' shown to the user.
        Call Export()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.Form_Load"

            End If
            Call DisplayErrorMessage(Err)

        End With
    End Sub
    Private Sub frmHMRC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        'Evaluate F1 Help key
        If e.KeyCode = Keys.F1 Then
            ' F1 opens help for this form through the shared ShowHelp routine.
            Call ShowHelp(Me)

        End If

    End Sub

    '------------------------------------------------------------------------------------
    Private Sub frmHMRC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        ' Any error raised by Initialise or the routines it calls ends up here and is displayed,
        ' leaving the form open.
        Call Initialise()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.Form_Load"

            End If
            Call DisplayErrorMessage(Err)

        End With
    End Sub

    '------------------------------------------------------------------------------------
    Private Sub PopulateCompanyList()

        On Error GoTo ErrLabel

        ' Counts the items added so far, checked against the current user's
        ' SelectNumberOfCompanies limit after each add.
        Dim l1 As Integer
        Dim blnOK As Boolean

        Dim objListItem As DataItem
        ' The current cursor is saved so it can be put back once the list is filled.
        Dim current As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current

        'Set cursor
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        mcolCompanys = New clsCompanys
        ' The fresh collection is filled by ReturnCompaniesUserCanView, and the loop below walks
        ' whatever it then holds.
        blnOK = ReturnCompaniesUserCanView(mcolCompanys)

        'Start with a blank list
        With Me.lstCompany
            ' Clearing first keeps repeated calls from adding the same companies twice.
            .Items.Clear()

            For Each mobjCompany In mcolCompanys.CollectionObj
                ' The client number is shown only when the global CompanyClientCode setting is on
                ' and the company has a non-empty client number; otherwise the name is shown.
                ' Either way the item's ID is PKCompany, which Export reads back.
                If gobjGlobalData.CompanyClientCode And Len(mobjCompany.ClientNumber) > 0 Then
                    .Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.ClientNumber))
                Else
                    .Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.CompanyName))
                End If
                l1 = l1 + 1
                ' Worked case: with a limit of 3 and five viewable companies, the loop stops after
                ' the third item. Because l1 is at least 1 when tested, a limit of 0 or below
                ' never matches and every company is listed.
                If l1 = gobjGlobalData.CurrentUser.SelectNumberOfCompanies Then Exit For

            Next

            'By default select first item
            If .Items.Count > 0 Then .SelectedIndex = 0

        End With

        If mcolCompanys.Count > 0 Then
            ' Points mobjCompany at the collection's Item(1) once the loop has finished moving it.
            mobjCompany = mcolCompanys.Item(1)

        End If

        'Set cursor
        System.Windows.Forms.Cursor.Current = current

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.PopulateCompanyList"

            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    Private Sub cmdDeselectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeselectAll.Click

        On Error GoTo ErrLabel

        Dim intIndex As Integer

        ' Every index is cleared one at a time, from 0 to the last item; an empty list skips the
        ' loop.
        For intIndex = 0 To lstCompany.Items.Count - 1
            Call lstCompany.SetSelected(intIndex, False)

        Next intIndex

        Exit Sub

ErrLabel:

        With Err
            ' These selection handlers compare Source with the application title and raise the
            ' error again instead of displaying it.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmDefaultUserManagement.cmdDeselectAll_Click"

            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub
    '------------------------------------------------------------------------------------
    Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInverseSelection.Click

        On Error GoTo ErrLabel

        Dim intIndex As Integer

        ' Worked case: with four items and indices 0 and 2 selected, indices 1 and 3 end up
        ' selected.
        For intIndex = 0 To lstCompany.Items.Count - 1
            'Determine the item status and modify it
            If Not lstCompany.GetSelected(intIndex) Then
                Call lstCompany.SetSelected(intIndex, True)
            Else
                Call lstCompany.SetSelected(intIndex, False)

            End If
        Next intIndex

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmDefaultUserManagement.cmdInverseSelection_Click"

            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    '------------------------------------------------------------------------------------
    Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click

        On Error GoTo ErrLabel

        Dim intIndex As Integer

        ' Each index is selected in turn, so the list's selection mode decides how many stay
        ' selected.
        For intIndex = 0 To lstCompany.Items.Count - 1
            Call lstCompany.SetSelected(intIndex, True)

        Next intIndex

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmDefaultUserManagement.cmdSelectAll_Click"

            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    '------------------------------------------------------------------------------------
    Private Sub Export()

        On Error GoTo ErrLabel

        Dim strDueDate As String
        Dim lstrFileSpec As String
        Dim lobjPayFrequencys As clsLUPayFrequencys
        Dim blnLicenceValid As Boolean

        Dim lngCount As Integer
        Dim lobjGenericOut As Object
        Dim llngPKCompany As Integer
        Dim lobjEmployees As clsEmployees
        Dim llngPKEmployee As Integer
        Dim lobjPayNIs As clsPayNIs
        Dim lobjPays As clsPays
        Dim llngPKPay As Integer
        Dim strSex As String = ""
        Dim strLine As String
        Dim strPayFrequency As String = ""
        Dim lobjLUNICodes As clsLUNICodes
        Dim objListItem As DataItem
        Dim llngPos As Integer
        Dim objPayNI As clsPayNI
        Dim objPay As clsPay
        Dim objEmployee As clsEmployee
        Dim strNICode As String
        Dim strFilename As String
        Dim lobjStreamWriter As StreamWriter
        Dim lobjFile As DirectoryInfo
        Dim current As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current


        ' The wait cursor stays on until every selected company's file has been written.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The datafiles folder under the application directory is created when it does not exist,
        ' so the writers below have a folder to open files in.
        lobjFile = New DirectoryInfo(My.Application.Info.DirectoryPath & "\datafiles")

        If Not lobjFile.Exists Then
            Call lobjFile.Create()
        End If

        Dim lstrHeader As String = "Tax year end! Pay Period Number! Pay Frequency!" _
              & "National insurance number! Employee's date of birth!Gender!" _
              & "Employees's Staff number! Company Director Indicator! Employee's surname! " _
              & "Employees first forename or initial!Employees second forename or initial! " _
              & "Employee's address Line 1! Employee's address Line 2!" _
              & "Employee's address Line 3! Employee's address Line 4! " _
              & "Employee's address - postcode!Employee's address - country! " _
              & "NI Category! Up To LEL! LEL to ET! ET to UEL! Above UEL!" _
              & "Total NICable pay for period! Total NIC for Employee and Employer! " _
              & "Employees NIC!NIC holidays claimed this period! Statutory Sick Pay! " _
              & "Statutory Maternity Pay! Statutory Paternity Pay! Statutory Adoption Pay!" _
              & "Date of starting! Date of leaving! Taxable pay in previous employments!" _
              & "Tax deducted in previous employments! Cumulative gross pay in this employment!" _
              & "Cumulative taxable pay this employment! Cumulative tax deducted in this employment!" _
              & "Taxable pay this period! Tax deducted this period!" _
              & "Employee's Widows and Orphans/ Life Assurance contributions! Student Loan Deductions!" _
              & "Tax Code! Week 1 / Month 1 indicator! Tax Credits! SVR! S_EOP"

        ' Only selected list indices produce a file; unselected companies are passed over.
        For lngCount = 0 To lstCompany.Items.Count - 1
            If (lstCompany.GetSelected(lngCount)) Then

                ' The text shown in the list becomes the file name, so two companies showing the
                ' same text write to the same path, and the later one replaces the earlier file.
                lstrFileSpec = GetItemStringNET(lstCompany, lngCount)

                ' The displayed text goes through RemoveIllegalFileNameCharacters before it is
                ' used to build the path.
                Call RemoveIllegalFileNameCharacters(lstrFileSpec)

                objListItem = CType(Me.lstCompany.Items(lngCount), DataItem)
                ' The ID read back here is the PKCompany that PopulateCompanyList stored in the
                ' item.
                llngPKCompany = CInt(objListItem.ID)

                strFilename = My.Application.Info.DirectoryPath & "\datafiles\" & lstrFileSpec & ".txt"

                ' A StreamWriter opened on a path creates the file or overwrites an existing one.
                lobjStreamWriter = New StreamWriter(strFilename)

                With lobjStreamWriter
                    lobjEmployees = New clsEmployees

                    ' Employees are loaded by company key; when the select returns False the file
                    ' is still created and closed, but stays empty.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", llngPKCompany, lobjEmployees, "") Then

                        With lobjEmployees.CollectionObj

                            For Each objEmployee In lobjEmployees.CollectionObj

                                llngPKEmployee = CInt(objEmployee.PKEmployee)

                                    lobjPays = New clsPays

                                    ' Pays are loaded by employee key; an employee with none adds
                                    ' no lines.
                                    If gobjVELRERIX.TorteTecSelectEntityByFK("Pay", "Employee", llngPKEmployee, lobjPays, "") Then

                                        With lobjPays

                                            For Each objPay In lobjPays.CollectionObj
                                                ' Pays with PayStatus 4 are left out; every other
                                                ' pay becomes exactly one line.
                                                If objPay.PayStatus <> 4 Then
                                                    llngPKPay = CInt(objPay.PKPay)

                                                    ' Each line begins with the last four characters of
                                                    ' the global TaxYear, and every later field is added
                                                    ' with a leading "!".
                                                    strLine = RightString(gobjGlobalData.TaxYear, 4)

                                                    strLine = strLine & "!" & objPay.PayWM

                                                    lobjPayFrequencys = New clsLUPayFrequencys

                                                    ' When the frequency lookup fails, no field is
                                                    ' appended, so every later field moves one column
                                                    ' left and strPayFrequency keeps the value from the
                                                    ' previous pay.
                                                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(objPay.FKLUPayFrequency), lobjPayFrequencys) Then

                                                        ' Worked case: a stored "2-weekly" is written as
                                                        ' "Fortnightly" and "Annual" as "Annually"; any
                                                        ' other value is written as stored.
                                                        Select Case lobjPayFrequencys(1).PayFrequency
                                                            Case "2-weekly"
                                                                strPayFrequency = "Fortnightly"

                                                            Case "4-weekly"
                                                                strPayFrequency = "Four weekly"

                                                            Case "Annual"
                                                                strPayFrequency = "Annually"

                                                            Case Else
                                                                strPayFrequency = lobjPayFrequencys(1).PayFrequency

                                                        End Select

                                                        strLine = strLine & "!" & strPayFrequency


                                                    End If

                                                    strLine = strLine & "!" & objEmployee.NINumber
                                                    ' A date equal to 1 January 1800 is written as an
                                                    ' empty field; any other date goes through
                                                    ' FormatString with the YYYYMMDD pattern. Join and
                                                    ' leave dates below follow the same rule.
                                                    If objEmployee.DOB = (#1/1/1800#) Then
                                                        strLine = strLine & "!"
                                                    Else
                                                        strLine = strLine & "!" & FormatString(objEmployee.DOB, "YYYYMMDD")
                                                    End If

                                                    ' Gender 0 gives M and 1 gives F; any other value
                                                    ' reuses strSex from the previous line, which is
                                                    ' empty only before the first line.
                                                    If objEmployee.Gender = 0 Then
                                                        strSex = "M"
                                                    ElseIf objEmployee.Gender = 1 Then
                                                        strSex = "F"
                                                    End If

                                                    strLine = strLine & "!" & strSex
                                                    strLine = strLine & "!" & objEmployee.StaffNo


                                                    strLine = strLine & "!" & IIf(objEmployee.Director, "Y", "N")

                                                    strLine = strLine & "!" & objEmployee.Surname

                                                    ' Forenames are split at the first space: "Anne
                                                    ' Marie Louise" gives "Anne" and "Marie Louise",
                                                    ' while a single name is followed by an empty second
                                                    ' field.
                                                    llngPos = InStr(1, objEmployee.Forenames, " ")

                                                    If llngPos > 0 Then
                                                        strLine = strLine & "!" & LeftString(objEmployee.Forenames, llngPos - 1)

                                                        strLine = strLine & "!" & Mid(objEmployee.Forenames, llngPos + 1)

                                                    Else
                                                        strLine = strLine & "!" & objEmployee.Forenames
                                                        strLine = strLine & "!"

                                                    End If

                                                    strLine = strLine & "!" & objEmployee.Address1
                                                    strLine = strLine & "!" & objEmployee.Address2
                                                    strLine = strLine & "!" & objEmployee.Address3
                                                    strLine = strLine & "!" & objEmployee.Address4
                                                    strLine = strLine & "!" & objEmployee.Postcode
                                                    ' An empty field is added after the postcode with no
                                                    ' value of its own.
                                                    strLine = strLine & "!"

                                                    lobjLUNICodes = New clsLUNICodes

                                                    If gobjVELRERIX.TorteTecSelectEntity("LUNICode", CInt(objPay.FKLUNICode), lobjLUNICodes) Then

                                                        ' Only the first character of the looked-up NI code
                                                        ' is written; when the lookup fails, no field is
                                                        ' added and later fields shift left.
                                                        strLine = strLine & "!" & LeftString(lobjLUNICodes(1).NICode, 1)

                                                    End If

                                                    lobjPayNIs = New clsPayNIs

                                                    If gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", CInt(objPay.PKPay), lobjPayNIs, "") Then
                                                        ' Only the first PayNI record for the pay is used.
                                                        objPayNI = lobjPayNIs(1)

                                                        strLine = strLine & "!" & objPayNI.UP2LELEarn
                                                        strLine = strLine & "!" & objPayNI.LEL2ETEarn
                                                        ' Two bands are summed into one column, so ET2UAP
                                                        ' 100 and UAP2UEL 50 give 150.
                                                        strLine = strLine & "!" & (objPayNI.ET2UAP + objPayNI.UAP2UEL)
                                                        strLine = strLine & "!" & objPayNI.AboveUELEarn
                                                        strLine = strLine & "!" & objPayNI.NIEarnings
                                                        strLine = strLine & "!" & objPayNI.NITotal
                                                        strLine = strLine & "!" & objPayNI.NIEE
                                                        strLine = strLine & "!" & objPayNI.NIHolAmt

                                                    Else
                                                        ' A message box appears for each pay without NI
                                                        ' records and halts the export until dismissed;
                                                        ' eight zeros keep the column count the same as the
                                                        ' branch above.
                                                        MsgBox("No pay ni records")
                                                        strLine = strLine & "!" & 0
                                                        strLine = strLine & "!" & 0
                                                        strLine = strLine & "!" & 0
                                                        strLine = strLine & "!" & 0
                                                        strLine = strLine & "!" & 0
                                                        strLine = strLine & "!" & 0
                                                        strLine = strLine & "!" & 0
                                                        strLine = strLine & "!" & 0

                                                    End If

                                                    ' Statutory sick, maternity, paternity and adoption
                                                    ' pay come straight from the pay record, in that
                                                    ' order.
                                                    strLine = strLine & "!" & objPay.SSP
                                                    strLine = strLine & "!" & objPay.SMP
                                                    strLine = strLine & "!" & objPay.SPP
                                                    strLine = strLine & "!" & objPay.SAP

                                                    If objEmployee.JoinDate = (#1/1/1800#) Then
                                                        strLine = strLine & "!"
                                                    Else
                                                        strLine = strLine & "!" & FormatString(objEmployee.JoinDate, "YYYYMMDD")
                                                    End If

                                                    If objEmployee.LeaveDate = (#1/1/1800#) Then
                                                        strLine = strLine & "!"
                                                    Else
                                                        strLine = strLine & "!" & FormatString(objEmployee.LeaveDate, "YYYYMMDD")
                                                    End If

                                                    ' The previous-employment pay and tax come from the
                                                    ' employee record, not from the pay.
                                                    strLine = strLine & "!" & objEmployee.P45GP
                                                    strLine = strLine & "!" & objEmployee.P45Tax
                                                    ' Cumulative gross is brought-forward gross plus
                                                    ' this period's gross, so 10000 and 1500 give 11500;
                                                    ' cumulative tax two lines below is summed the same
                                                    ' way.
                                                    strLine = strLine & "!" & (objPay.BFGP + objPay.GrossPay)
                                                    strLine = strLine & "!" & (objPay.CFTotalTaxablePayTD)

                                                    strLine = strLine & "!" & (objPay.BFTax + objPay.Tax)
                                                    strLine = strLine & "!" & (objPay.TaxGrs)
                                                    strLine = strLine & "!" & (objPay.Tax)
                                                    ' A fixed 0 fills the column before the student loan
                                                    ' deduction.
                                                    strLine = strLine & "!" & (0)
                                                    strLine = strLine & "!" & (objPay.SLoanDedn)

                                                    strLine = strLine & "!" & objEmployee.CurTaxCode
                                                    ' A cumulative tax basis leaves the indicator empty.
                                                    ' Otherwise W is written when the frequency text
                                                    ' contains lower-case "week" under the default
                                                    ' case-sensitive InStr comparison, so "Four weekly"
                                                    ' gives W and "Fortnightly" gives M.
                                                    If objEmployee.CumulativeTaxBasis Then

                                                        strLine = strLine & "!"
                                                    Else
                                                        If InStr(1, strPayFrequency, "week") > 0 Then
                                                            strLine = strLine & "!W"
                                                        Else
                                                            strLine = strLine & "!M"
                                                        End If

                                                    End If

                                                    strLine = strLine & "!" & (objPay.TaxCredits)
                                                    strLine = strLine & "!"
                                                    ' The line ends with an empty field and then a final
                                                    ' field of E.
                                                    strLine = strLine & "!E"

                                                    ' The finished line is written as it stands; no
                                                    ' header line is written.
                                                    lobjStreamWriter.WriteLine(strLine)

                                                End If
                                            Next
                                        End With
                                    End If

                                Next
                        End With


                    End If

                End With

                ' Each company's writer is closed before the next selected company is processed,
                ' which completes that file and releases its handle.
                lobjStreamWriter.Close()
                lobjStreamWriter = Nothing

                System.Diagnostics.Debug.Print(lstrFileSpec)

            End If

        Next

        System.Windows.Forms.Cursor.Current = current

        ' The success message is shown once all selected items are processed, including when none
        ' were selected.
        DisplayInformationMessage("The selected files have been successfully exported to the following folder " & My.Application.Info.DirectoryPath & "\datafiles")

        Exit Sub

ErrLabel:

        With Err
            ' Error number 58 is passed over and execution resumes at the statement after the one
            ' that failed; every other error ends the export.
            If Err.Number = 58 Then Resume Next

            ' The writer is closed first so the file handle is released before the error is raised
            ' again to the click handler.
            If Not lobjStreamWriter Is Nothing Then lobjStreamWriter.Close()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.Export"

            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub


End Class
