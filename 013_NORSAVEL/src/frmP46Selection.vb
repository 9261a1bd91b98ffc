Option Strict Off
Option Explicit On
Imports VELRERIX

''' <summary>
''' Dialog for a new starter's declaration. OK either records a casual-worker declaration or opens
''' the e-filing screen for the chosen option. Closing the form by any route runs FormClosed, which
''' may write a default declaration.
''' </summary>
Friend Class frmP46Selection
    Inherits System.Windows.Forms.Form

    ' P46 class stored on the declaration: the number of the declaration that applies (1 to 4)
    Private Enum qgP46Class
        P46Class1 = 1
        P46Class2
        P46Class3
        P46Class4
    End Enum

    '---------------------------------------------------------------------------------------
    ' Module    : frmP46Selection
    ' Date      : 14/02/2008
    ' Purpose   : Form is used to allow the user to select the P46 FBI or P46 FBI Ex-Pat
    '---------------------------------------------------------------------------------------

    Private Const mstr_MODULE_NAME As String = "frmP46Selection"

    '=========================================================================
    ' Following enumeration mirror the entries in the optP46 control array.
    '=========================================================================
    Private Const mlng_P46 As Integer = 0
    ''' <summary>
    ''' These values must match the SetIndex values given to _optP46_0, _optP46_1 and _optP46_2 in
    ''' the designer (0, 1, 2), or optP46(index) reads the wrong button.
    ''' </summary>
    Private Const mlng_P46_Expat As Integer = 1
    Private Const mlng_P46_Pension As Integer = 2
    Private mblnResetEmployee As Boolean

    ''' <summary>
    ''' Only the casual-worker branches of cmdOK_Click set this to True. The form itself never reads
    ''' it back.
    ''' </summary>
    Public Property ResetEmployee() As Boolean
        Get
            Return mblnResetEmployee
        End Get
        Set(ByVal value As Boolean)
            mblnResetEmployee = value
        End Set
    End Property

    'UPGRADE_WARNING: Event cmdClose.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Close still raises FormClosed, so a default declaration and tax code can be written even
        ' when the user presses Close rather than OK.
        Me.Close()
    End Sub

    'UPGRADE_WARNING: Event cmdOK.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        On Error GoTo ErrLabel
        Dim lblnCheckEfile As Boolean
        Dim lblnOK As Boolean

        ' The two casual options differ only in the NI code they look up. Both set tax code NT,
        ' CasualWorker and IrregularPayment, then mark declaration 2. If neither is checked, the
        ' optP46 selection decides instead.
        If radHarvestCasual.Checked = True Then
            'clear the current Niccode
            lblnCheckEfile = True
            Dim lccNiCodes As New clsLUNICodes
            Dim lclsNiCode As clsLUNICode

            ' Loads every NI code so the matching entry can be found by its description text.
            lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qggoldAll, lccNiCodes, False, False)
            For Each lclsNiCode In lccNiCodes.CollectionObj
                ' The match is on the exact description string. If no entry matches, FKLUNICode
                ' keeps its previous value. Exit For stops at the first match.
                If lclsNiCode.NICode = "X - Exempt from National Insurance" Then
                    gobjGlobalData.CurrentEmployee.FKLUNICode = lclsNiCode.PKLUNICode
                    Exit For
                End If
            Next
            gobjGlobalData.CurrentEmployee.CasualWorker = True
            gobjGlobalData.CurrentEmployee.IrregularPayment = True
            gobjGlobalData.CurrentEmployee.CurTaxCode = "NT"
            Me.ResetEmployee = True

            lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
        ElseIf radCasualBeater.Checked = True Then
            lblnCheckEfile = True
            Dim lccNiCodes As New clsLUNICodes
            Dim lclsNiCode As clsLUNICode

            lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qggoldAll, lccNiCodes, False, False)
            For Each lclsNiCode In lccNiCodes.CollectionObj
                ' Same lookup as the harvest branch, but for the standard-rate NI code.
                If lclsNiCode.NICode = "A - NOT C/out Standard Rate" Then
                    gobjGlobalData.CurrentEmployee.FKLUNICode = lclsNiCode.PKLUNICode
                    Exit For
                End If
            Next
            gobjGlobalData.CurrentEmployee.CasualWorker = True
            gobjGlobalData.CurrentEmployee.IrregularPayment = True
            gobjGlobalData.CurrentEmployee.CurTaxCode = "NT"
            Me.ResetEmployee = True

            lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
        End If
            ' The declaration must be saved before Me.Close. FormClosed then finds a
            ' P46Declaration for the employee and leaves the NT tax code alone. Otherwise it would
            ' overwrite it with 0T or the previous tax code.
            If lblnCheckEfile = True Then
                Dim lccP46Declarations As New clsP46Declarations
                If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, lccP46Declarations, "") Then
                    Dim lclsP46Declatation As clsP46Declaration
                    ' The collection is 1-based. Only the first declaration returned is changed.
                    lclsP46Declatation = lccP46Declarations.Item(1)
                    ' Exactly one flag ends up set: declaration 2 on, 1, 3 and 4 off.
                    lclsP46Declatation.Declaration1 = False
                    lclsP46Declatation.Declaration2 = True
                    lclsP46Declatation.Declaration3 = False
                    lclsP46Declatation.Declaration4 = False
                    ' Item(1) is the same object as lclsP46Declatation, so the flag changes above
                    ' are what gets saved.
                    lblnOK = gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", lccP46Declarations.Item(1))
                    lclsP46Declatation = Nothing
                Else
                    ' New record with only Declaration2 set. The other flags keep the class
                    ' defaults.
                    Dim lclsP46Declatation As New clsP46Declaration
                    lclsP46Declatation.Declaration2 = True
                    lclsP46Declatation.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                    lblnOK = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", lclsP46Declatation, -1)
                End If
            End If

            ' The casual-worker path never opens an e-filing screen.
            If lblnCheckEfile = False Then
                If optP46(mlng_P46).Checked = True Then
                    '=========================================================================
                    ' Current P46 is selected.
                    '=========================================================================
                    EfileP46()

            ElseIf optP46(mlng_P46_Expat).Checked = True Then
                '=========================================================================
                ' Current P46 Ex-Pat is selected.
                '=========================================================================
                EfileP46ExPat()

            ElseIf optP46(mlng_P46_Pension).Checked = True Then
                '=========================================================================
                ' Current P46 Pension is selected.
                '=========================================================================
                EfileP46Pension()


            End If
            End If
        CloseThis:
            ' Reached only without an error. If an e-filing helper re-raises, ErrLabel shows the
            ' message and the dialog stays open.
            Me.Close()
        Exit Sub

ErrLabel:
        ' Only errors whose source is this project are relabelled. Sources from other components
        ' are kept so the message still points at them.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmP46Selection.cmdOK_Click"
        End If

        DisplayErrorMessage(Err)
    End Sub

    Private Sub frmP46Selection_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim lblnOK As Boolean
        Dim lclsP46Decls As clsP46Declarations
        Dim lclsP46Decl As clsP46Declaration = New clsP46Declaration
        Dim lclsP46ExPatDecls As New clsP46ExPatDeclarations
        Dim lclsP46ExPatDecl As New clsP46ExPatDeclaration
        Dim NICodeChange As frmEmployeeChanges
        Dim lstrPeviousTaxCode As String = ""

        On Error GoTo ErrLabel
        '=========================================================================
        ' Now initialise various components depending per claim type.
        '=========================================================================
        If optP46(mlng_P46).Checked = True Then
            lclsP46Decls = New clsP46Declarations
            If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, lclsP46Decls, "") = False Then
                'If the employee doesnt have a p46 declaration then update the employee as per the variables and previous details
                ' Find the change employee form
                NICodeChange = System.Windows.Forms.Application.OpenForms("frmEmployeeChanges")
                If NICodeChange.txtPrevTaxCode.Text.Trim <> "" Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object NICodeChange.txtPrevTaxCode.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    lstrPeviousTaxCode = NICodeChange.txtPrevTaxCode.Text
                    gobjGlobalData.CurrentEmployee.CurTaxCode = lstrPeviousTaxCode
                    ' WM1 checked means week 1/month 1, so the basis is non-cumulative.
                    If NICodeChange.chkWM1.Checked Then
                        gobjGlobalData.CurrentEmployee.CumulativeTaxBasis = False
                    Else
                        gobjGlobalData.CurrentEmployee.CumulativeTaxBasis = True
                    End If
                    ' Both branches record class 4 with declaration 4. Only the tax code and basis
                    ' differ.
                    lclsP46Decl.P46Class = qgP46Class.P46Class4
                    lclsP46Decl.Declaration4 = True

                Else
                    ' 0T W1/M1 in the message is the CurTaxCode "0T" with CumulativeTaxBasis False
                    ' set below.
                    DisplayInformationMessage("The employee has been set to have tax code 0T W1/M1 since no P46 declaration or previous employment details have been provided")
                    ' Use default values.
                    lclsP46Decl.P46Class = qgP46Class.P46Class4
                    lclsP46Decl.Declaration4 = True
                    gobjGlobalData.CurrentEmployee.CurTaxCode = "0T"
                    gobjGlobalData.CurrentEmployee.CumulativeTaxBasis = False
                End If
                lclsP46Decl.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                lblnOK = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", lclsP46Decl, -1)
                ' The employee is saved after the declaration insert, carrying the tax code and
                ' basis chosen above.
                lblnOK = gobjVELRERIX.TorteTecUpdateEntity("employee", gobjGlobalData.CurrentEmployee) 'update the employee
            End If
        ElseIf optP46(mlng_P46_Expat).Checked = True Then
            lclsP46ExPatDecls = New clsP46ExPatDeclarations
            ' With no expat declaration, the default is statement C with 0T on a non-cumulative
            ' basis. Previous employment details are not consulted on this path.
            If gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, lclsP46ExPatDecls, "") = False Then
                'If the employee doesnt have a p46 ex pat declaration then update the employee as per the variables and previous details

                    DisplayInformationMessage("The employee has been set to have tax code 0T W1/M1 since no P46 Ex Pat declaration or previous employment details have been provided")
                    lclsP46ExPatDecl.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                    lclsP46ExPatDecl.Statement = "C"
                    gobjGlobalData.CurrentEmployee.CurTaxCode = "0T"
                    gobjGlobalData.CurrentEmployee.CumulativeTaxBasis = False
                    lblnOK = gobjVELRERIX.TorteTecInsertEntity("P46ExPatDeclaration", lclsP46ExPatDecl, -1)
                lblnOK = gobjVELRERIX.TorteTecUpdateEntity("employee", gobjGlobalData.CurrentEmployee) 'update the employee

            End If
        ElseIf optP46(mlng_P46_Pension).Checked = True Then

        End If

        Exit Sub
ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmP46Selection.cmdOK_Click"
        End If

        DisplayErrorMessage(Err)

    End Sub

    Private Sub frmP46Selection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 reaches the form's KeyDown even with focus on a child control, because KeyPreview is
        ' True in the designer.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then ShowHelp(Me)
    End Sub

    'UPGRADE_WARNING: Form event frmP46Selection.Load may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub frmP46Selection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        DisplayFormIcon(Me)
    End Sub

    Private Function EfileP46() As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : EfileP46
        ' Date      : 12/10/2005
        ' Purpose   : Before we can draw the relevant Form(P46) display any warning to the
        '             user explaining that forms have either been accepted or sent but not
        '             accepted before.
        '---------------------------------------------------------------------------------------
        '
        On Error GoTo ErrLabel
        Dim lblnCheckEfile As Boolean
        Dim lblnUpdated As Boolean
        Dim lintResponse As Integer
        Dim lstrMsgText As String = ""
        Dim lstrCurrentCompanyName As String
        Dim lfrmFBIP46 As frmFBIP46

        ' FBIType is set before any check, so it stays P46 even when the user declines to resend.
        gobjGlobalData.FBIType = qgFBIType.qgFBIP46

        Dim lclsP46Decls As clsP46Declarations

        lstrCurrentCompanyName = gobjGlobalData.CurrentCompany.CompanyName
        lclsP46Decls = New clsP46Declarations
        lblnCheckEfile = True

        If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, lclsP46Decls, "") = True Then

            With lclsP46Decls.Item(1)
                ' S is accepted and P is sent but not yet accepted. Any other status, including
                ' empty, opens the e-filing screen without asking.
                If .P46Status = "S" Or _
                        .P46Status = "P" Then
                    '==================================================================================
                    ' Status has already been set to 'Sent to HMRC' OR Not yet accepted.
                    '==================================================================================
                    If .P46Status = "S" Then
                        lstrMsgText = "P46 has already been accepted for this employee. Are you sure you want to send it again?"
                    ElseIf .P46Status = "P" Then
                        lstrMsgText = "P46 has already been sent but not yet accepted. Are you sure you want to send again?"
                    End If
                    lintResponse = MsgBox(lstrMsgText, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                    ' Yes clears the correlation id and status and saves them before the screen
                    ' opens. No leaves the record as it was and skips the screen.
                    If lintResponse = MsgBoxResult.Yes Then
                        '=============================================================================================
                        ' Allow user to send a second p46 declaration for this employee if it has been requested to 
                        ' do so. Therefore, the previous Correlation Id is cleared and a new message can now be submitted.
                        '=============================================================================================
                        '

                        lblnCheckEfile = True
                        'Set button back to original Text and enable resubmission
                        '
                        .P46CorrelationID = "" 'Clear the previous Correlation Id to allow the current form to be re-submitted
                        .P46Status = "" 'Null the current form status so that a record can be displayed in the grid
                        ' This save stands even if the user then cancels the e-filing screen, so
                        ' the cleared status is kept.
                        lblnUpdated = gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", lclsP46Decls.Item(1))
                    Else
                        lblnCheckEfile = False
                    End If
                End If
            End With
        End If

        If lblnCheckEfile = True Then
            lfrmFBIP46 = New frmFBIP46
            lfrmFBIP46.EmpMaint = True
            lfrmFBIP46.PKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee  'Communications with HMRC contain Employee full name
            lfrmFBIP46.ShowDialog()
            lfrmFBIP46 = Nothing
        End If

        Exit Function
ErrLabel:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmP46Selection.Efile"
        End If

        ' Re-raised to cmdOK_Click, whose handler displays it and skips Me.Close.
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function
    End Function

    Private Function EfileP46ExPat() As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : EfileP46ExPat
        ' Date      : 12/10/2005
        ' Purpose   : Before we can draw the P46ExPat Form display any warning to the user
        '             explaining that forms have either been accepted or sent but not accepted
        '             before.
        '---------------------------------------------------------------------------------------
        '
        Dim lclsP46ExPatDecls As clsP46ExPatDeclarations
        Dim lstrCurrentCountry As String
        Dim lintResponse As Integer
        Dim lstrMsgText As String = ""

        Dim lfrmP46ExPat As frmP46ExPat
        Dim lblnOK As Boolean
        Dim lblnUpdated As Boolean
        Dim lintErrCount As Integer

        On Error GoTo ErrLabel
        lstrCurrentCountry = gobjGlobalData.CurrentCompany.CompanyName
        gobjGlobalData.FBIType = qgFBIType.qgFBIP46Expat
        lclsP46ExPatDecls = New clsP46ExPatDeclarations
        lblnOK = True
        '==================================================================================
        ' Check to see if a P46Expart has already been Sent and Processed by HMRC
        '==================================================================================
        If gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, lclsP46ExPatDecls, "") = True Then
            With lclsP46ExPatDecls.Item(1)
                ' Same S/P rule as EfileP46, but for the expat declaration record.
                If .P46ExPatStatus = "S" Or .P46ExPatStatus = "P" Then
                    '==================================================================================
                    ' Status has already been set to 'Sent to HMRC' OR Not yet accepted.
                    '==================================================================================
                    If .P46ExPatStatus = "S" Then
                        lstrMsgText = "P46 Ex Pat has already been accepted for this employee. Are you sure you want to send it again?"
                    ElseIf .P46ExPatStatus = "P" Then
                        lstrMsgText = "P46 Ex Pat has already been sent but not yet accepted. Are you sure you want to send again?"
                    End If
                    lintResponse = MsgBox(lstrMsgText, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                    If lintResponse = MsgBoxResult.Yes Then
                        '==================================================================================
                        ' Allow user to send a second p46 declaration for this employee if it has been requested to 
                        ' do so. Therefore, the previous Correlation Id is cleared and a new message can now be submitted.
                        '==================================================================================
                        lblnOK = True
                        'Set button back to original Text and enable resubmission
                        .P46ExPatCorrelationID = "" 'Clear the previous Correlation Id to allow the current form to be re-submitted
                        .P46ExPatStatus = "" 'Null the current form status so that a record can be displayed in the grid
                        lblnUpdated = gobjVELRERIX.TorteTecUpdateEntity("P46ExPatDeclaration", lclsP46ExPatDecls.Item(1))
                    Else
                        lblnOK = False
                    End If
                End If
            End With
        End If

        If lblnOK = True Then
            ' The expat screen opens only when in-year validation passes. When the user declines
            ' to resend, validation is not run and lintErrCount stays 0.
            If InYearValidation(gobjGlobalData.CurrentEmployee, gobjGlobalData.CurrentCompany.PKCompany, lintErrCount) = True Then
                lfrmP46ExPat = New frmP46ExPat
                lfrmP46ExPat.EmpMaint = True
                lfrmP46ExPat.PKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                lfrmP46ExPat.ShowDialog()
                lfrmP46ExPat = Nothing
            End If
        End If

        ' The report must run before the EOYValidation rows are deleted below, or it would have
        ' nothing to show.
        If lintErrCount > 0 Then
            RunEOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany)

            lblnUpdated = False
        End If
CloseThis:
        ' Clears this company's EOYValidation rows on every path that reaches here, including a
        ' declined resend. An error jumps past this delete.
        gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", gobjGlobalData.CurrentCompany.PKCompany)
        Exit Function
ErrLabel:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmP46Selection.EfileP46ExPat"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function
    End Function

    Private Function EfileP46Pension() As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : EfileP46Pension
        ' Date      : 15/04/2014
        ' Purpose   : Before we can draw the P46Pension Form display any warning to the user
        '             explaining that forms have either been accepted or sent but not accepted
        '             before.
        '---------------------------------------------------------------------------------------
        '
        On Error GoTo ErrLabel

        Dim lstrCurrentCountry As String
        Dim lintResponse As Integer
        Dim lstrMsgText As String = ""

        Dim lfrmP46Pension As frmP46Pension
        Dim lblnOK As Boolean
        Dim lblnUpdated As Boolean
        Dim lintErrCount As Integer

        lstrCurrentCountry = gobjGlobalData.CurrentCompany.CompanyName
        gobjGlobalData.FBIType = qgFBIType.qgFBIP46Pension
        lblnOK = True
        '==================================================================================
        ' Check to see if a P46 Pension has already been Sent and Processed by HMRC
        '==================================================================================
        With gobjGlobalData.CurrentEmployee
            ' The pension status and correlation id live on the employee record, not on a separate
            ' declaration, so clearing them saves the employee entity.
            If .P46PenStatus = "S" Or .P46PenStatus = "P" Then
                '==================================================================================
                ' Status has already been set to 'Sent to HMRC' OR Not yet accepted.
                '==================================================================================
                If .P46PenStatus = "S" Then
                    lstrMsgText = "P46 Pension has already been accepted for this employee. Are you sure you want to send it again?"
                ElseIf .P46PenStatus = "P" Then
                    lstrMsgText = "P46 Pension has already been sent but not yet accepted. Are you sure you want to send again?"
                End If
                lintResponse = MsgBox(lstrMsgText, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                If lintResponse = MsgBoxResult.Yes Then
                    '==================================================================================
                    ' Allow user to send a second p46 declaration for this employee if it has been requested to 
                    ' do so. Therefore, the previous Correlation Id is cleared and a new message can now be submitted.
                    '==================================================================================
                    lblnOK = True
                    'Set button back to original Text and enable resubmission
                    .P46PenCorrId = "" 'Clear the previous Correlation Id to allow the current form to be re-submitted
                    .P46PenStatus = "" 'Null the current form status so that a record can be displayed in the grid
                    ' Saves the whole current employee, including any other unsaved changes held
                    ' in it.
                    lblnUpdated = gobjVELRERIX.TorteTecUpdateEntity("employee", gobjGlobalData.CurrentEmployee)
                Else
                    lblnOK = False
                End If
            End If
        End With

        If lblnOK = True Then
            ' Unlike EfileP46ExPat, EmpMaint is not set on the pension screen.
            If InYearValidation(gobjGlobalData.CurrentEmployee, gobjGlobalData.CurrentCompany.PKCompany, lintErrCount) = True Then
                lfrmP46Pension = New frmP46Pension
                lfrmP46Pension.PKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                lfrmP46Pension.ShowDialog()
                lfrmP46Pension = Nothing
            End If
        End If

        If lintErrCount > 0 Then
            RunEOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany)

            lblnUpdated = False
        End If
CloseThis:
        ' As in EfileP46ExPat, runs after the report and is skipped only when an error jumps to
        ' ErrLabel.
        gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", gobjGlobalData.CurrentCompany.PKCompany)
        Exit Function
ErrLabel:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmP46Selection.EfileP46Pension"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function
    End Function

End Class
