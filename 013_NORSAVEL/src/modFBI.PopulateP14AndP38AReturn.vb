Option Strict Off
Option Explicit On

Imports System.IO
Imports ADODB
Imports Microsoft.VisualBasic.Compatibility
Imports BRASAVEL
Imports NORMEVEX
Imports DORVAVO
Imports TelreNia1718
Imports System.Data.SqlClient
Imports VELRERIX
Imports GovGateway
Imports QpayeBL1718.clsBLL
Imports GovGateway1718
Imports BackupAndRestore1718
Partial Module modFBI
	
    ''' <summary>
    ''' Pass one folds each run of rows sharing a PKEmployee into the run's first row. Pass two
    ''' builds one P14 per run, starting at that row. Runs are found only among adjacent rows, so
    ''' one employee's rows split by another employee's rows form separate runs. Returns True when
    ''' every P14 is built, False if BuildP14 fails, and raises any other error again.
    ''' </summary>
    Public Function PopulateP14(ByVal vcolP14XMLs As clsP14XMLs, ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleEOYReturn As MSXML2.IXMLDOMElement, ByVal vobjEOYHeader As clsEndOfYearHeader, ByVal vlngFBIType As qgFBIType) As Boolean
        'PURPOSE: Populates the P14 returns within the P38 XML file

        '--------------
        'ASSUMPTIONS:
        '     Inputs:       All mandatory P14 table fields must be validated
        '                   vcolP14XMLs is a collection of P14 objects
        '                   the children of vcolP14XMLs must be ordered by PKEmployee

        '     Outputs:      none

        'RETURNS:   Populates the P38 Returns with the EmployeeDeclaration element.
        '           Function returns a True/False value

        '--------------
        'HISTORY:
        '20/03/2013     Created
        '--------------

        Dim lcolP14XMLs As clsP14XMLs
        Dim larrP14Count As Integer = Nothing
        Dim lintCount As Integer
        Dim lintinnerCount As Integer
        Dim lstrErrorMsg As String = Nothing
        Dim lintTempLoop As Integer = Nothing
        Dim lintLoop As Integer = Nothing
        ' Starts at 0, so a first row whose PKEmployee is 0 is taken as a repeat rather than a new
        ' employee.
        Dim lintCurrentPKEmployee As Integer = Nothing
        Dim larrCurrentLine As Integer = Nothing
        Dim lblnTotalAdded As Boolean
        Dim ldblSMPTotal As Double = Nothing
        Dim ldblSSPTotal As Double = Nothing
        Dim ldblSAPTotal As Double = Nothing
        Dim ldblOSPPTotal As Double = Nothing
        Dim ldblASPPTotal As Double = Nothing
        Dim lintP14Count As Integer = Nothing
        Dim lintInnerLoop As Integer = Nothing

        Dim lclsP14XML As clsP14XML

        Dim lblnValidation As Boolean
        Dim lintValidationLoop As Integer

        Dim lelePayroll As MSXML2.IXMLDOMElement = Nothing
        Dim largP14Count As MSXML2.IXMLDOMText = Nothing


        On Error GoTo HandleException

        ' Set first so that the GoTo ExitProcedure path after a failed BuildP14 returns False.
        PopulateP14 = False

        larrP14Count = 1

        For larrP14Count = 1 To vcolP14XMLs.Count

            'total records
            'if the P14s are being built in employee order (and they should be)
            'then total the entries for each employee while the employeeID is the same
            'once the employeeID changes, stick all those entries on the previous line
            'clear the working values
            '
            'in outline
            'for each employee
            'total entries while employeeID is the same
            'put total in previous line

            If vcolP14XMLs(larrP14Count).PKEmployee = lintCurrentPKEmployee Then

                ldblSMPTotal = ldblSMPTotal + vcolP14XMLs.Item(larrP14Count).SMP
                ldblSSPTotal = ldblSSPTotal + vcolP14XMLs.Item(larrP14Count).SSP
                ldblSAPTotal = ldblSAPTotal + vcolP14XMLs.Item(larrP14Count).SAP
                ldblOSPPTotal = ldblOSPPTotal + vcolP14XMLs.Item(larrP14Count).OSPP
                ldblASPPTotal = ldblASPPTotal + vcolP14XMLs.Item(larrP14Count).ASPP

                ' larrCurrentLine = 0 means no run is open. On the first repeat it points at the
                ' row before, which is the run's first row. For example, with rows 4, 5 and 6 for
                ' one employee it becomes 4 at row 5.
                If larrCurrentLine = 0 Then
                    larrCurrentLine = larrP14Count - 1
                    lblnTotalAdded = False
                End If

            Else

                ' The employee has changed, so the totals gathered so far are written onto the
                ' open run's first row and the working totals are reset.
                If larrCurrentLine > 0 Then
                    vcolP14XMLs.Item(larrCurrentLine).SMP = ldblSMPTotal
                    vcolP14XMLs.Item(larrCurrentLine).SSP = ldblSSPTotal
                    vcolP14XMLs.Item(larrCurrentLine).SAP = ldblSAPTotal
                    vcolP14XMLs.Item(larrCurrentLine).OSPP = ldblOSPPTotal
                    vcolP14XMLs.Item(larrCurrentLine).ASPP = ldblASPPTotal


                    'clear down working values
                    ldblSMPTotal = 0
                    ldblSSPTotal = 0
                    ldblSAPTotal = 0
                    ldblOSPPTotal = 0
                    ldblASPPTotal = 0
                    larrCurrentLine = 0

                    lblnTotalAdded = True

                End If
            End If

            lintCurrentPKEmployee = vcolP14XMLs.Item(larrP14Count).PKEmployee

        Next

        'in case we didn't pick up the last change of PKEmployee
        If lblnTotalAdded = False And vcolP14XMLs.Count > 0 Then

            If larrCurrentLine > 0 Then
                vcolP14XMLs.Item(larrCurrentLine).SMP = ldblSMPTotal
                vcolP14XMLs.Item(larrCurrentLine).SSP = ldblSSPTotal
                vcolP14XMLs.Item(larrCurrentLine).SAP = ldblSAPTotal
                vcolP14XMLs.Item(larrCurrentLine).OSPP = ldblOSPPTotal
                vcolP14XMLs.Item(larrCurrentLine).ASPP = ldblASPPTotal
            End If

        End If

        ' Reset to 0 so the second pass treats the first row as a new employee, unless its
        ' PKEmployee is 0.
        lintCurrentPKEmployee = Nothing

        For Each lclsP14XML In vcolP14XMLs.CollectionObj

            ' Kept as a 1-based position and used as the index of the current row when the inner
            ' loop starts.
            lintCount = lintCount + 1

            ' Only the first row of each run starts a group. Later rows for the same employee fall
            ' to the Else branch and add nothing, because the group already holds them.
            If lclsP14XML.PKEmployee <> lintCurrentPKEmployee Then

                lcolP14XMLs = New clsP14XMLs

                'for each P14 for this employee build on the P38
                For lintinnerCount = lintCount To vcolP14XMLs.Count

                    ' Collects this row and the following rows for the same employee. The first
                    ' different PKEmployee ends the group.
                    If vcolP14XMLs.Item(lintinnerCount).PKEmployee = lclsP14XML.PKEmployee Then
                        lcolP14XMLs.Append(vcolP14XMLs.Item(lintinnerCount), lintinnerCount)

                        ' Rebates of the second and later rows are added onto the group's first
                        ' entry, so BuildP14 receives them as one total.
                        If lcolP14XMLs.Count > 1 Then
                            With lcolP14XMLs(1)
                                .RebateForBoth = _
                                    .RebateForBoth + _
                                    vcolP14XMLs(lintinnerCount).RebateForBoth
                                .RebateForEmployee = _
                                    .RebateForEmployee + _
                                    vcolP14XMLs(lintinnerCount).RebateForEmployee
                            End With
                        End If

                    Else
                        Exit For
                    End If
                Next

                ' One BuildP14 call per employee, given the whole group.
                If Not lclsP14XML.BuildP14(rxdocGovTalk, rxeleEOYReturn, lcolP14XMLs) Then
                    GoTo ExitProcedure
                End If

                lintCurrentPKEmployee = lclsP14XML.PKEmployee

            Else

                ''''''''''''''''''''''''''''''''''''''''''''
                'the other P14 places calculate the  lintREInsurance by adding
                'the RE Insurance from the previous company to the current RE Insurance
                'DO NOT DO IT THIS WAY FOR A FBI.
                ''''''''''''''''''''''''''''''''''''''''''''

            End If
        Next lclsP14XML

        ' P14Count is written only for a full and complete FBI. It takes the header's
        ' P14RecordCount, not the number of groups built here.
        If vlngFBIType = qgFBIType.qgFBIFullandComplete Then

            lelePayroll = rxdocGovTalk.createElement("P14Count")
            largP14Count = rxdocGovTalk.createTextNode(vobjEOYHeader.P14RecordCount)
            lelePayroll.appendChild(largP14Count)
            rxeleEOYReturn.appendChild(lelePayroll)

        End If

        Return True
ExitProcedure:
        Exit Function

HandleException:
        ' The source is renamed only for errors raised in this assembly. The error is then raised
        ' again, so failures reach the caller as errors, not as a False result.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = String.Concat("modFBI.PopulateP14")
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Fails only when the value is strictly greater than vdblMaxFieldLength, so a value equal to
    ''' the limit passes. rlngValidationCount rises on every failure, even when the employee cannot
    ''' be loaded. False is returned, and a record written, only when the lookup succeeds.
    ''' </summary>
    Private Function ValidateFieldLength(ByVal vdblFieldToTest As Double, _
                                    ByVal vstrErrorMsg As String, _
                                    ByVal vlngPKEmployee As Integer, _
                                    ByRef rlngValidationCount As Integer, _
                                    ByVal vdblMaxFieldLength As Double) As Boolean
        'PURPOSE:   Tests whether vdblFieldtoTest > vdblMaxFieldLength
        '           this is the greatest number of characters that the
        '           field can display.
        '           If so, the validation subroutine is called.

        '--------------
        'ASSUMPTIONS:
        '       Input:      all mandatory parameters are populated.
        '       Output:     none

        'RETURNS:   the number of routines to run in rlngValidationCount
        '           one validation routine is called for each field which fails.

        'HISTORY:
        '08/03/2000     Created

        '13/03/2013
        'added GPG pension

        ' Local vars

        Dim lclsEmployees As clsEmployees = Nothing
        Dim lblnEmployeeReturned As Boolean = Nothing
        Dim lintCount As Short

        On Error GoTo HandleException

        ValidateFieldLength = True

        If vdblFieldToTest > vdblMaxFieldLength Then

            rlngValidationCount = rlngValidationCount + 1

            ' The limit is appended to the message text. For example, a message "Field exceeds "
            ' with a limit of 99999 gives "Field exceeds 99999".
            lclsEmployees = New clsEmployees

            'get the employee object
            If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, lclsEmployees) Then

                'because this bit does pensions and statutory
                'pass in "Employee" on error it chucks out both. 

                InsertEOYValidation(lclsEmployees.Item(1), _
                                    gobjGlobalData.CurrentCompany.PKCompany, _
                                    vstrErrorMsg & vdblMaxFieldLength)

                ValidateFieldLength = False

            Else

            End If
        End If

        Exit Function

HandleException:

        ' The comparison ignores case. Any other source is kept so the error's origin is
        ' preserved.
        If (UCase(Err.Source) = "NORSAVEL") Then
            Err.Source = "modFBI.ValidateFieldLength"
        End If
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Fails when the value is below zero. With vlngPKEmployee = -1 a record is written against a
    ''' new blank clsEmployee and True is still returned. Otherwise False is returned only if the
    ''' employee is found.
    ''' </summary>
    Private Function ValidateNegativeValue(ByVal vdblFieldToTest As Double, _
                                        ByVal vstrErrorMsg As String, _
                                        ByVal vlngPKEmployee As Integer, _
                                        ByRef rlngValidationCount As Integer) As Boolean
        'PURPOSE:   Tests whether vdblFieldtoTest < 0
        '           If so, the validation subroutine is called.

        '--------------
        'ASSUMPTIONS:
        '       Input:      all mandatory parameters are populated.
        '       Output:     none

        'RETURNS:   the number of routines to run in rlngValidationCount
        '           one validation routine is called for each field which fails.

        'HISTORY:
        '11/03/2008     Created

        '13/03/2013
        'added GPG pension

        ' Local vars
        Dim lclsEmployees As clsEmployees
        Dim lclsEmployee As VELRERIX.clsEmployee
        Dim lblnEmployeeReturned As Boolean

        On Error GoTo HandleException

        ValidateNegativeValue = True

        ' 01/04/2008
        ' now that we display all fields on the P14, some of the totals can be negative.
        vdblFieldToTest = FormatString(vdblFieldToTest, mstr_CURRENCY_FORMAT)

        ' The test uses the value after it has passed through FormatString with the two-decimal
        ' currency format and been converted back to Double, not the raw figure.
        If vdblFieldToTest < 0 Then

            '      - Example: if overpaid SSP is negative, there will be a corresponding negative SMP
            '      - casual/temp paie could have negative amounts.

            rlngValidationCount = rlngValidationCount + 1

            If vlngPKEmployee = -1 Then
                lclsEmployee = New VELRERIX.clsEmployee

                ' JUST CREATE VALIDATION RECORDS

                InsertEOYValidation(lclsEmployee, _
                                    gobjGlobalData.CurrentCompany.PKCompany, _
                                    vstrErrorMsg)

            Else
                lclsEmployees = New clsEmployees

                'get the employee object
                If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, lclsEmployees) Then

                    'because this bit does pensions and active status (dobjEmployee.Active)
                    'pass in "Employee" on error it chucks out both. 

                    InsertEOYValidation(lclsEmployees.Item(1), _
                                        gobjGlobalData.CurrentCompany.PKCompany, _
                                        vstrErrorMsg)

                    ValidateNegativeValue = False

                Else

                End If
            End If
        End If

        Exit Function

HandleException:

        If (UCase(Err.Source) = "NORSAVEL") Then
            Err.Source = "modFBI.ValidateNegativeValue"
        End If
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Checks NI amounts against the NI table letter. Each failing rule writes its own record
    ''' through CreateEOYValidation and raises rlngValidationCount, so one employee can get several
    ''' records. For example, under letter X an employee amount of 5 fails both the X rule and the
    ''' C/X rule. Returns True only when no rule fails. Letters are compared exactly, so a
    ''' lower-case letter matches no rule.
    ''' </summary>
    Private Function ValidateNI(ByVal vstrTableLetter As String, _
                                ByVal vdblPayableByBoth As Double, _
                                ByVal vdblPayableByEmployee As Double, _
                                ByVal vlngPKEmployee As Integer, _
                                ByRef rlngValidationCount As Integer, _
                                ByVal vdblETtoUAP As Double) As Boolean
        'PURPOSE:

        '--------------
        'ASSUMPTIONS:
        '       Input:      all mandatory parameters are populated.
        '       Output:     none

        'RETURNS:

        'HISTORY:
        '01/01/2008     Created

        '13/03/2013
        'added GPG pension

        On Error GoTo HandleException

        ValidateNI = True

        'In a final submission, if the table letter is X 
        'report as an error if the NI contributions are greater than zero


        If vstrTableLetter = "X" And (vdblPayableByBoth > 0 Or vdblPayableByEmployee > 0) Then

            CreateEOYValidation("NI must be 0 if table letter is X", vlngPKEmployee, rlngValidationCount)
            ValidateNI = False
        End If

        'In a final submission, if the table letter is A, B, C or J 
        'report as an error if the NI contributions are negative

        If vstrTableLetter = "A" Or vstrTableLetter = "B" Or vstrTableLetter = "C" Or vstrTableLetter = "J" Then

            'Bug 677
            'report as an error if the NI contributions are negative
            If (vdblPayableByBoth + vdblPayableByEmployee) < 0 Then

                CreateEOYValidation("NI must not be Negative", vlngPKEmployee, rlngValidationCount)
                ValidateNI = False

            End If '(vdblPayableByBoth + vdblPayableByEmployee) < 0 

        End If '  if the table letter is A, B, C or J 

        'In a final submission, if the table letter is A, B or J,
        'if employers NI is negative report as an error

        If vstrTableLetter = "A" Or vstrTableLetter = "B" Or vstrTableLetter = "J" Then


            ' This test is the same as vdblPayableByBoth < 0. The ElseIf flags an employee amount
            ' above vdblPayableByBoth, for example both 40 and employee 50.
            If (vdblPayableByBoth + vdblPayableByEmployee) < vdblPayableByEmployee Then

                CreateEOYValidation("Employer's NI must not be Negative", vlngPKEmployee, rlngValidationCount)
                ValidateNI = False

            ElseIf (vdblPayableByEmployee > vdblPayableByBoth) Then

                CreateEOYValidation("Employer's NI must not be negative", vlngPKEmployee, rlngValidationCount)
                ValidateNI = False

            End If

        End If

        'In a final submission, if the table letter is C or X,
        'if employee's NI contributionsare not zero report as an error
        If vstrTableLetter = "C" Or vstrTableLetter = "X" Then


            ' Under C or X any non-zero employee amount fails, negative ones included.
            If vdblPayableByEmployee <> 0 Then

                CreateEOYValidation("Employee's NI must be Zero", vlngPKEmployee, rlngValidationCount)
                ValidateNI = False

            End If
        End If

        'In a final submission, if the table letter is A, E, G, or J, 
        'report as an error if Employee's NI contributions are zero and the recorded ET to UAP>0

        If vstrTableLetter = "A" Or vstrTableLetter = "E" Or vstrTableLetter = "G" Or vstrTableLetter = "J" Then

            ' A negative employee amount also fails here when vdblETtoUAP is above zero.
            If vdblPayableByEmployee <= 0 And vdblETtoUAP > 0 Then

                CreateEOYValidation("if ET to UAP is greater than zero Employee's NI must be greater than zero", _
                                    vlngPKEmployee, rlngValidationCount)
                ValidateNI = False

            End If
        End If

        Exit Function

HandleException:

        If (UCase(Err.Source) = "NORSAVEL") Then
            Err.Source = "modFBI.ValidateNI"
        End If
        Call Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Always raises rlngValidationCount. With PKEmployee -1 a record is written against a new
    ''' blank clsEmployee and True is returned. Otherwise the employee is loaded: if found, the
    ''' record is written and False returned; if not found, no record is written and True is
    ''' returned.
    ''' </summary>
    Private Function CreateEOYValidation(ByVal vstrErrorMsg As String, _
                                        ByVal vlngPKEmployee As Integer, _
                                        ByRef rlngValidationCount As Integer) As Boolean
        'PURPOSE:


        '--------------
        'ASSUMPTIONS:
        '       Input:      all mandatory parameters are populated.
        '       Output:     none

        'RETURNS:

        'HISTORY:
        '01/01/2008     Created

        '13/03/2013
        'added GPG pension

        ' Local vars

        Dim lclsEmployees As clsEmployees
        Dim lblnEmployeeReturned As Boolean
        Dim lclsEmployee As VELRERIX.clsEmployee

        On Error GoTo HandleException

        CreateEOYValidation = True

        rlngValidationCount = rlngValidationCount + 1

        If vlngPKEmployee = -1 Then
            lclsEmployee = New VELRERIX.clsEmployee

            InsertEOYValidation(lclsEmployee, _
                                gobjGlobalData.CurrentCompany.PKCompany, _
                                vstrErrorMsg)

        Else
            lclsEmployees = New clsEmployees


            'get the employee object
            If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, lclsEmployees) Then

                'because this bit does pensions and active status 
                'pass in "Employee" on error it chucks out both. 

                InsertEOYValidation(lclsEmployees.Item(1), _
                                    gobjGlobalData.CurrentCompany.PKCompany, _
                                    vstrErrorMsg)

                CreateEOYValidation = False

            End If
        End If

        Exit Function

HandleException:

        If (UCase(Err.Source) = "NORSAVEL") Then
            Err.Source = "modFBI.CreateEOYValidation"
        End If
        Call Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Builds the GovTalk document for the current company and writes it to the path from
    ''' ReturnFBIFileName, handing that path back in rstrFileName. It then deletes the company's
    ''' EOYValidation rows. No file is written unless an FBIRegistration and P38A rows for the
    ''' company are found.
    ''' </summary>
    Public Function BuildP38AXMLFile(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                    ByRef robjGovTalkData As clsGovTalkData, _
                                    ByRef rlngP14Count As Integer, _
                                    ByRef rstrFileName As String, _
                                    ByVal vlngPKCompany As Integer, _
                                    ByVal vstrCompanyName As String, _
                                    ByVal vcolP38As As clsP38As, _
                                    ByVal vblnDecalarationP46 As Boolean) As Boolean

        '--------------
        'ASSUMPTIONS:
        '       Input:      I have an XML schema which validates when used with 
        '                   the data in a P38A

        'PURPOSE:   Build the Government Gateway XML for a P38A

        'RETURNS:   boolean if the process succeeded or failed
        '           Builds a physical file in the system (or test) temp directory

        'HISTORY:
        '06/04/2000     Created

        '13/03/2013
        'altered to build Gpg pensions

        ' Local vars.

        Dim lblnSuccess As Boolean = Nothing
        Dim lblnP14Success As Boolean = Nothing
        Dim lblnP38ABuiltSuccessfully As Boolean = Nothing
        Dim lintCount As Integer = Nothing
        Dim lclsContacts As clsContacts = Nothing
        Dim lblnContactFound As Boolean = Nothing
        Dim lblnCompanyContactFound As Boolean = Nothing
        Dim lclsFBIRegistrations As clsFBIRegistrations = Nothing
        Dim lclsP38As As clsP38As = Nothing

        Dim lclsCompanyContact As clsContacts = Nothing

        Dim lclsGovTalkMessage As GovGateway.clsGovTalkMessage = Nothing

        Dim lclsIRHeader As clsIRheader = Nothing

        Dim lstrModifiedFileName As String = Nothing
        Dim lstrFullPathandName As String = Nothing
        Dim lstrFBIText As String = Nothing

        Dim lxeleIRenvelopeRoot As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleIRenvelope As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleGovTalkDetails As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleKeys As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleKey As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleIRmark As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleP38AReturn As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleP46Held As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleP38ACompleted As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleP38ACount As MSXML2.IXMLDOMElement = Nothing

        Dim lxtextP46Held As MSXML2.IXMLDOMText = Nothing
        Dim lxtextP38ACompleted As MSXML2.IXMLDOMText = Nothing
        Dim lxtextP38ACount As MSXML2.IXMLDOMText = Nothing

        Dim lstreamWriter As System.IO.StreamWriter
        Dim lstrXML As String

        Dim lblnValidation As Boolean

        Dim lintValidationCount As Integer

        Dim llngP14Count As Integer = Nothing

        On Error GoTo HandleException

        robjGovTalkData = New clsGovTalkData

        lclsIRHeader = New clsIRheader

        lclsFBIRegistrations = New clsFBIRegistrations

        ' get the Company FBI Registration by PKCompany
        If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldKey, lclsFBIRegistrations) Then

            ' Only the first FBIRegistration returned is used.
            Call PrepHeader(robjGovTalkData, lclsFBIRegistrations.Item(1), gobjGlobalData.FBIType, gobjGlobalData.CurrentCompany.PKCompany)

            lclsContacts = New clsContacts

            If gobjVELRERIX.TorteTecSelectEntity("Contact", lclsFBIRegistrations.Item(1).FKContact, lclsContacts) Then

                lblnContactFound = True

            Else

                'too bad
            End If

            'get the company contact
            lclsCompanyContact = New clsContacts
            If gobjVELRERIX.TorteTecSelectEntity("Contact", gobjGlobalData.CurrentCompany.FKContact, lclsCompanyContact) Then
                lblnCompanyContactFound = True
            Else
                'too bad
            End If

            Call PrepIRHeader(lclsIRHeader, lclsFBIRegistrations.Item(1), lclsContacts.Item(1), lclsCompanyContact.Item(1), gobjGlobalData.CurrentCompany.PKCompany, "")

            lclsGovTalkMessage = New GovGateway.clsGovTalkMessage

            ' The document must exist before Initialise and BuildIRHeader, which are given it to
            ' build into.
            rxdocGovTalk = New MSXML2.DOMDocument30Class

            lclsGovTalkMessage.Initialise(robjGovTalkData, lxeleIRenvelopeRoot, rxdocGovTalk)


            Call lclsIRHeader.BuildIRHeader(lxeleIRenvelopeRoot, rxdocGovTalk, lxeleGovTalkDetails, lxeleKeys)

            lclsP38As = New VELRERIX.clsP38As

            If gobjVELRERIX.TorteTecSelectEntityByFK("P38A", "Company", gobjGlobalData.CurrentCompany.PKCompany, lclsP38As, "") Then

                Call BuildP38AReturn(rxdocGovTalk, _
                                    lxeleP38AReturn, _
                                    lxeleIRenvelopeRoot, _
                                    lblnP38ABuiltSuccessfully, _
                                    vcolP38As, _
                                    lclsP38As, _
                                    vblnDecalarationP46)

                ' BuildP38AReturn sets this flag True only when vcolP38As is empty, so employee
                ' entries are added only when there are P38A entries to report.
                If Not lblnP38ABuiltSuccessfully Then

                    Call BuildP38AEmployee(rxdocGovTalk, lxeleP38AReturn, vcolP38As)

                Else

                End If

                lstrFBIText = rxdocGovTalk.xml

                lstrFBIText = Replace(lstrFBIText, "'", "&apos;")

                lstrModifiedFileName = vstrCompanyName
                ' The company name becomes part of the file name, so characters not allowed in
                ' file names are removed from this copy. vstrCompanyName itself is left unchanged.
                RemoveIllegalFileNameCharacters(lstrModifiedFileName)

                lstrFullPathandName = ReturnFBIFileName(gobjGlobalData.FBIType, lstrModifiedFileName, vlngPKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)

                rstrFileName = lstrFullPathandName

                ' StreamWriter opened on a path replaces any existing file of that name and writes
                ' UTF-8.
                lstreamWriter = New StreamWriter(lstrFullPathandName)

                lstreamWriter.WriteLine(lstrFBIText)

                'close the file
                lstreamWriter.Close()

                lblnSuccess = True

            Else

            End If

        Else

        End If

        If lintValidationCount > 0 Then
            RunEOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany)
            lblnSuccess = False
        ElseIf lblnSuccess Then
            DisplayInformationMessage("P38A Built for " & gobjGlobalData.CurrentCompany.CompanyName)
            lblnSuccess = True
        End If

        ' Runs after the report so the report can still read this run's EOYValidation rows.
        ' Clearing them keeps them out of the next run's report.
        If gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", gobjGlobalData.CurrentCompany.PKCompany) Then

        End If

        Return lblnSuccess

HandleException:

        ' Same renaming rule as the other routines, after which the error is raised again.
        If (UCase(Err.Source) = "NORSAVEL") Then
            Err.Source = "modFBI.BuildP38AXMLFile"
        End If
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

        Return lblnSuccess

    End Function

    ''' <summary>
    ''' Appends P38AReturn to rxeleIRenvelope with EmployerDetails, Declarations and, for a nil
    ''' return, P38ACount. rblnP46Held comes back True exactly when vcolP38As is empty.
    ''' gobjGlobalData.ResubP38ACorrelationID is set from the first P38A row whenever one exists.
    ''' </summary>
    Public Function BuildP38AReturn(ByRef rxdocGovTalk As MSXML2.DOMDocument30,
                                    ByRef rxeleP38AReturn As MSXML2.IXMLDOMElement,
                                    ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement,
                                    ByRef rblnP46Held As Boolean,
                                    ByVal vcolP38As As clsP38As,
                                    ByVal vcolP38AsIncludeBlanks As VELRERIX.clsP38As,
                                    ByVal vblnDecalarationP46 As Boolean) As Boolean

        '--------------
        'PURPOSE:
        'Builds the P38AReturn element with the employer details and declarations

        'RETURNS:

        'HISTORY:
        '20/02/2013     Created
        '06/04/2013     if the P38A is nil, still return a correlation ID
        '03/01/2014     if the P38A is nil, leave ignore any entries in P38ACorrelationID
        '               with a BLN field.

        'local vars
        Dim lblnSuccess As Boolean = Nothing
        Dim lelePayroll As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleEmployerDetails As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleEmployerName As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleDeclarations As MSXML2.IXMLDOMElement = Nothing
        Dim largP14Count As MSXML2.IXMLDOMText = Nothing
        Dim lxeleP46Held As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleP38ACompleted As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleP38ACount As MSXML2.IXMLDOMElement = Nothing
        Dim lxtextEmployerName As MSXML2.IXMLDOMText = Nothing
        Dim lxtextP46Held As MSXML2.IXMLDOMText = Nothing
        Dim lxtextP38ACompleted As MSXML2.IXMLDOMText = Nothing
        Dim lxtextP38ACount As MSXML2.IXMLDOMText = Nothing
        Dim larrselectionCriteria(3) As Object
        Dim larrselectionCriteriaFlags() As Integer = {1, 1, 1, 1}
        Dim larrorderings(3) As Object
        Dim larrorderings2(0) As Object
        Dim larrOrderingFlags2() As Integer = {0}
        Dim lclsP14XMLs As clsP14XMLs = Nothing
        Dim lclsP38A As VELRERIX.clsP38A = Nothing
        Dim larrListPosition As Integer
        Dim larrRelatedListPosition As Integer
        Dim larrRelatedListPosition2 As Integer
        Dim larrRelatedListPosition3 As Integer
        Dim lblnEmployerFound As Boolean = Nothing
        Dim lblnP38AFound As Boolean = Nothing


        Dim lblnP14found As Boolean = Nothing

        Dim lblnP11DFound As Boolean = Nothing

        Dim lclsP14ViewCIS As VELRERIX.clsP14ViewCIS = Nothing
        Dim lclsP38ACorrelationIDs As VELRERIX.clsP38ACorrelationIDs = Nothing

        Dim lclsEmployee As VELRERIX.clsEmployee = Nothing
        Dim lclsEmployees As VELRERIX.clsEmployees = Nothing

        Dim lclsPayrollView As VELRERIX.clsPayrollView = Nothing
        Dim lclsP38AView As VELRERIX.clsP38AView = Nothing


        Dim larrPKP14Count As Integer = Nothing
        Dim larrPKP11DCount As Integer = Nothing

        Dim lclsP38As As VELRERIX.clsP38As

        Dim ldblTotalGrossP11DExcess As Double = Nothing

        On Error GoTo HandleException

        'P38AReturn

        rxeleP38AReturn = rxdocGovTalk.createElement("P38AReturn")

        lxeleEmployerDetails = rxdocGovTalk.createElement("EmployerDetails")

        lxeleEmployerName = rxdocGovTalk.createElement("EmployerName")
        ' EmployerName keeps at most the first 35 characters of the company name, so a
        ' 40-character name loses its last 5.
        lxtextEmployerName = rxdocGovTalk.createTextNode(Left(gobjGlobalData.CurrentCompany.CompanyName, 35))

        lxeleDeclarations = rxdocGovTalk.createElement("Declarations")

        'if you have no Payroll entries, print a declaration

        If vcolP38As.Count = 0 Then

            ' For a nil return, P46Held follows vblnDecalarationP46 and P38ACompleted is its
            ' opposite, so exactly one of them reads "yes".
            lxeleP46Held = rxdocGovTalk.createElement("P46Held")

            If Not vblnDecalarationP46 Then
                lxtextP46Held = rxdocGovTalk.createTextNode("no")
            Else
                lxtextP46Held = rxdocGovTalk.createTextNode("yes")
            End If

            lxeleP38ACompleted = rxdocGovTalk.createElement("P38ACompleted")

            If Not vblnDecalarationP46 Then
                lxtextP38ACompleted = rxdocGovTalk.createTextNode("yes")
            Else
                lxtextP38ACompleted = rxdocGovTalk.createTextNode("no")
            End If

            lxeleP38ACount = rxdocGovTalk.createElement("P38ACount")
            lxtextP38ACount = rxdocGovTalk.createTextNode("0")

            ' Set True for any nil return, whatever the declaration values are.
            rblnP46Held = True

            'add a P38ACorrelationID

            If vcolP38AsIncludeBlanks.Count = 0 Then

                ' No P38A row is stored for the company, so one is made pointing at the
                ' P38ACorrelationID flagged Blank. If none is found, FKP38ACorrelationID keeps its
                ' default. The row is stored only when TransmitLive is set.
                lclsP38ACorrelationIDs = New VELRERIX.clsP38ACorrelationIDs

                lclsP38A = New VELRERIX.clsP38A

                If gobjVELRERIX.TorteTecSelectEntityBybln("P38ACorrelationID", "Blank", -1, lclsP38ACorrelationIDs) Then
                    lclsP38A.FKP38ACorrelationID = lclsP38ACorrelationIDs.Item(1).PKP38ACorrelationID
                End If

                lclsP38A.FKCompany = gobjGlobalData.CurrentCompany.PKCompany

                If gobjGlobalData.TransmitLive Then

                    lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("P38A", lclsP38A)

                End If
            Else
                ' A nil return with stored rows reuses the correlation ID of the first stored row.
                gobjGlobalData.ResubP38ACorrelationID = vcolP38AsIncludeBlanks.Item(1).FKP38ACorrelationID
            End If

        Else

            gobjGlobalData.ResubP38ACorrelationID = vcolP38As.Item(1).FKP38ACorrelationID

            lxeleP46Held = rxdocGovTalk.createElement("P46Held")
            lxtextP46Held = rxdocGovTalk.createTextNode("no")

            lxeleP38ACompleted = rxdocGovTalk.createElement("P38ACompleted")
            lxtextP38ACompleted = rxdocGovTalk.createTextNode("yes")

            rblnP46Held = False


        End If

        ' Elements appear in the output in the order they are appended: EmployerDetails,
        ' Declarations (P46Held, then P38ACompleted), then P38ACount.
        rxeleIRenvelope.appendChild(rxeleP38AReturn)

        rxeleP38AReturn.appendChild(lxeleEmployerDetails)

        lxeleEmployerName.appendChild(lxtextEmployerName)
        lxeleEmployerDetails.appendChild(lxeleEmployerName)

        rxeleP38AReturn.appendChild(lxeleDeclarations)

        lxeleP46Held.appendChild(lxtextP46Held)

        lxeleDeclarations.appendChild(lxeleP46Held)

        lxeleP38ACompleted.appendChild(lxtextP38ACompleted)

        lxeleDeclarations.appendChild(lxeleP38ACompleted)

        ' This must match the earlier vcolP38As.Count = 0 test. lxeleP38ACount and lxtextP38ACount
        ' are created only there and are Nothing otherwise.
        If vcolP38As.Count = 0 Then
            lxeleP38ACount.appendChild(lxtextP38ACount)
            rxeleP38AReturn.appendChild(lxeleP38ACount)
        End If


        Return True

HandleException:

        ' The source is renamed only for errors raised in this assembly, and the error is then
        ' raised again.
        If (Err.Source = My.Application.Info.AssemblyName) Then
            Err.Source = String.Concat("modFBI.BuildP38AReturn")
        End If
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

        Return lblnSuccess

    End Function
End Module
