Imports VELRERIX.clsEmployees
Imports VELRERIX.clsCompanys

Imports System.IO
Imports System.Windows
Imports VELRERIX.modEnums.qgHoliday
Imports System.ServiceProcess.ServiceController


Partial Module modMain

  Public Function ReturnPayFrequency(ByVal vlngPKEmployee As Integer,
                                     Optional ByRef rstrPayFreq As String = "") _
                                     As modEnums.qgPayFrequencyEnum
    'Purpose : Return the employee's current Pay Frequency.

    Dim pfPayFrequency As modEnums.qgPayFrequencyEnum
    Dim objEmployee As VELRERIX.clsEmployee
    Dim colEmployees As VELRERIX.clsEmployees
    Dim colLUPayFrequencys As VELRERIX.clsLUPayFrequencys
    Dim blnOK As Boolean

    pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyNone

    colEmployees = New VELRERIX.clsEmployees
    blnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", _
                                       vlngPKEmployee, _
                                       colEmployees)

    'go back to using the employee objEmployee as he should actually an object not a collection
    'with 1 element
    If blnOK Then
      colLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
      blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", _
                                         colEmployees.Item(1).FKLUPayFrequency, _
                                         colLUPayFrequencys)
      If blnOK Then
        rstrPayFreq = colLUPayFrequencys.Item(1).PayFrequency
        Select Case UCase$(rstrPayFreq)
          Case "MONTHLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyMonthly
          Case "WEEKLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyWeekly
          Case "2-WEEKLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequency2Weekly
          Case "4-WEEKLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequency4Weekly
          Case "QUARTERLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyQuarterly
          Case "HALF-YEARLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyHalfYearly
          Case "ANNUAL" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyAnnually
          Case Else : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyNone
        End Select
      End If
    End If

    colLUPayFrequencys = Nothing

    ReturnPayFrequency = pfPayFrequency

  End Function
  Public Function ReturnPayFrequencyFKForDescription( _
                  ByVal vstrPayFrequencyDescription As String) As Integer

    Dim clsFrequency As VELRERIX.clsLUPayFrequency
    Dim clsFrequencies As New VELRERIX.clsLUPayFrequencys

    'super stupid function as a datareader should be used in the first place
    'this function is only used once on frmLeavers
    If modLookUps.SelectLUPayFrequencyRecords(clsFrequencies) = True Then
      ReturnPayFrequencyFKForDescription = -1
      For Each clsFrequency In clsFrequencies.CollectionObj
        With clsFrequency
          If Trim(.PayFrequency) = vstrPayFrequencyDescription Then
            ReturnPayFrequencyFKForDescription = .PKLUPayFrequency
          End If
        End With
      Next clsFrequency
    Else
      ReturnPayFrequencyFKForDescription = -1
    End If

  End Function

  Public Function ReturnCompanyPayFrequency(ByVal vlngPKCompany As Integer) As qgPayFrequencyEnum

    Dim pfPayFrequency As modEnums.qgPayFrequencyEnum
    Dim objCompany As VELRERIX.clsCompany
    Dim colCompanys As VELRERIX.clsCompanys
    Dim colLUPayFrequencys As VELRERIX.clsLUPayFrequencys
    Dim blnOK As Boolean

    pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyNone

    colCompanys = New VELRERIX.clsCompanys
    blnOK = gobjVELRERIX.TorteTecSelectEntity("Company", _
                                       vlngPKCompany, _
                                       colCompanys)

    'go back to using the employee objEmployee as he should actually an object not a collection
    'with 1 element
    If blnOK Then
      colLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
      blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", _
                                         colCompanys.Item(1).FKLUPayFrequency, _
                                         colLUPayFrequencys)
      If blnOK Then
        Select Case UCase$(colLUPayFrequencys.Item(1).PayFrequency)
          Case "MONTHLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyMonthly
          Case "WEEKLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyWeekly
          Case "2-WEEKLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequency2Weekly
          Case "4-WEEKLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequency4Weekly
          Case "QUARTERLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyQuarterly
          Case "HALF-YEARLY" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyHalfYearly
          Case "ANNUAL" : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyAnnually
          Case Else : pfPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyNone
        End Select
      End If
    End If

    colCompanys = Nothing
    colLUPayFrequencys = Nothing

    ReturnCompanyPayFrequency = pfPayFrequency

  End Function

  Public Function DisplayTorteTec2ValidationErrors( _
                        ByVal vcolErrors As VELRERIX.clsTALMEVIKErrors, _
                        ByVal vstrAction As String, _
                  ByRef rblnAcceptData As Boolean, _
                        ByVal vblnAskWarningQuestion As Boolean, _
                        Optional ByVal vblnSuppressWarnings As Boolean = False) _
                        As Boolean

    Const mcstrProcName As String = "DisplayTorteTec2ValidationErrors"

    Dim lngCount As Integer

    Dim plngTotalCriticalErrors As Integer
    Dim plngTotalNonCriticalErrors As Integer
    Dim pintMessageBox As MsgBoxResult

    Dim pstrErrorMessage As String
    Dim pstrNonCriticalErrorMessage As String

    On Error GoTo DisplayTorteTec2ValidationErrors_Err

    pstrErrorMessage = vbNullString
    pstrNonCriticalErrorMessage = vbNullString

    'sort the errors into critical and non critical
    For lngCount = 1 To vcolErrors.Count
      With vcolErrors.Item(lngCount)
        If .ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical Then
          pstrErrorMessage = pstrErrorMessage & _
                             "- " & .ErrorDescription & vbNewLine
          If .ErrorPropertyName = "CurTaxCode" Then
            pstrErrorMessage = pstrErrorMessage & _
                               "- Emergency Tax Code is " & _
                                GetTaxCode(frmMDI.cboTaxYear.Text)
          End If
          plngTotalCriticalErrors = plngTotalCriticalErrors + 1
        Else
          pstrNonCriticalErrorMessage = pstrNonCriticalErrorMessage & _
                                        "- " & .ErrorDescription & vbNewLine
          plngTotalNonCriticalErrors = plngTotalNonCriticalErrors + 1
        End If
      End With
    Next lngCount

    'now combine the strings for critical and non critical errors
    'to make homogeneous calls
    Select Case True
      Case plngTotalCriticalErrors = 1
        pstrErrorMessage = "Critical validation error:" & vbNewLine & vbNewLine & pstrErrorMessage
      Case plngTotalCriticalErrors > 1
        pstrErrorMessage = "Critical validation errors:" & vbNewLine & vbNewLine & pstrErrorMessage
      Case plngTotalNonCriticalErrors >= 1
        pstrNonCriticalErrorMessage = "WARNING:" & vbNewLine & vbNewLine & pstrNonCriticalErrorMessage
    End Select

    If plngTotalCriticalErrors >= 1 Then
      MsgBox(pstrErrorMessage, vbExclamation, gobjGlobalData.CurrentVariant.ApplicationTitle)
      rblnAcceptData = False
    ElseIf plngTotalNonCriticalErrors >= 1 Then
      If vblnAskWarningQuestion Then
        pstrNonCriticalErrorMessage = pstrNonCriticalErrorMessage & vbNewLine & _
                                      vstrAction & " record?"

        pintMessageBox = MsgBox(pstrNonCriticalErrorMessage, vbQuestion + vbYesNo, My.Application.Info.Title)

        If pintMessageBox = vbYes Then
          rblnAcceptData = True
        Else
          rblnAcceptData = False
        End If
      Else
        If Not vblnSuppressWarnings Then
          MsgBox(pstrNonCriticalErrorMessage, vbInformation, gobjGlobalData.CurrentVariant.ApplicationTitle)
        End If
        rblnAcceptData = True
      End If
    Else
      'nothing to do
    End If

    DisplayTorteTec2ValidationErrors = True

    Exit Function

DisplayTorteTec2ValidationErrors_Err:

    With Err
      If UCase$(.Source) = "NORSAVEL" Then
        .Source = "modMain." & mcstrProcName
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function
  Public Function DisplayValidationErrors( _
                   ByVal vcolErrors As Collection, _
                   ByVal vcolComments As Collection, _
                   ByVal vstrAction As String, _
                   ByRef rblnAcceptData As Boolean) _
                   As Boolean

    Const mcstrProcName As String = "DisplayValidationErrors"

    Dim lngLoop As Integer
    Dim intMsgBoxResult As Integer
    Dim strMessage As String

    On Error GoTo DisplayValidationErrors_Err


    Select Case True
      Case vcolErrors.Count > 0
        strMessage = "Critical validation error"
        If vcolErrors.Count = 1 Then
          strMessage = strMessage & ":"
        Else
          strMessage = strMessage & "s:"
        End If
        strMessage = strMessage & vbNewLine & vbNewLine
        For lngLoop = 1 To vcolErrors.Count
          strMessage = strMessage & "- " & vcolErrors.Item(lngLoop) & vbNewLine
        Next lngLoop

        vcolErrors = Nothing

        MsgBox(strMessage, MsgBoxStyle.Exclamation, My.Application.Info.Title)
        rblnAcceptData = False
      Case vcolComments.Count > 0
        strMessage = "Non-critical validation comment"
        If vcolComments.Count = 1 Then
          strMessage = strMessage & ":"
        Else
          strMessage = strMessage & "s:"
        End If
        strMessage = strMessage & vbNewLine & vbNewLine
        For lngLoop = 1 To vcolComments.Count
          strMessage = strMessage & "- " & vcolComments.Item(lngLoop) & vbNewLine
        Next lngLoop

        vcolComments = Nothing

        strMessage = strMessage & vbNewLine & _
                               vstrAction & " record?"
        intMsgBoxResult = MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.Title)
        If intMsgBoxResult = vbYes Then
          rblnAcceptData = True
        Else
          rblnAcceptData = False
        End If
    End Select

    DisplayValidationErrors = True

    Exit Function

DisplayValidationErrors_Err:
    With Err
      If UCase$(.Source) = "NORSAVEL" Then
        .Source = "modMain." & mcstrProcName
      End If
      .Raise(Err.Number(), .Source, Err.Description())
    End With

  End Function

  Public Function DisplayFormIcon(ByRef rfrmCurrent As Form) As Boolean

    Dim rfrmrfrmParent As Form

    rfrmrfrmParent = rfrmCurrent

    Select Case gobjGlobalData.CurrentVariant.VariantType
      Case 0
        rfrmCurrent.Icon = New Icon(My.Application.Info.DirectoryPath & "\TALMEVIK.ico")
      Case 1
        rfrmCurrent.Icon = frmSplashDD.Icon
      Case 2
        rfrmCurrent.Icon = frmSplashGalralia.Icon
      Case 3
        rfrmCurrent.Icon = frmSplashPastel.Icon
    End Select

    rfrmrfrmParent = Nothing

    Return True

  End Function
  Public Function CreateNINumber(ByVal vdtmDOB As Date, ByVal vblnMale As Boolean) As String

    Const mcstrProcName As String = "CreateNINumber"

    Dim strSex As String
    Dim strDate As String
    Dim strDOB As String
    Dim strNINumber As String

    On Error GoTo CreateNINumber_Err

    If vblnMale Then
      strSex = "M"
    Else
      strSex = "F"
    End If

    strDate = CStr(vdtmDOB)
    strDOB = Left$(strDate, 2) & Mid$(strDate, 4, 2) & Right$(strDate, 2)

    strNINumber = "TN" & strDOB & strSex

    Return strNINumber

CreateNINumber_Err:

    With Err
      If UCase$(.Source) = "NORSAVEL" Then
        .Source = "modMain." & mcstrProcName
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function SetUserToLoggedIn(ByVal vobjUser As VELRERIX.clsUser) As Boolean

    Const mcstrProcName As String = "SetUserToLoggedIn"

    Dim colForms As FormCollection
    Dim rfrmlogin As frmSignon
    Dim colConfigurations As VELRERIX.clsConfigurations
    Dim strSupervisorPwd As String
    Dim blnOK As Boolean

    On Error GoTo SetUserToLoggedIn_Err

    colForms = Application.OpenForms
    rfrmlogin = colForms.Item("frmSignon")

    'get the current supervisor password
    If gobjGlobalData.RegistrationDetails Is Nothing Then
      strSupervisorPwd = "SVR"
    Else
      strSupervisorPwd = RightString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup1, 1) & _
                         LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup2, 2) & _
                         LeftString(TimeOfDay, 2) & _
                         Mid(TimeOfDay, 4, 1)
    End If

    colConfigurations = New VELRERIX.clsConfigurations
    blnOK = gobjVELRERIX.TorteTecSelectEntities("Configuration", _
                                         VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAll, _
                                         colConfigurations, _
                                         Nothing, _
                                         VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortNone)
    If blnOK Then
      If colConfigurations.Count > 0 Then
        '10/03/2009 change to allow us to disable clsUser's LoginCount from the
        'database side. !Must be activated from CLient end!
        If IO.Directory.Exists("C:\TALMEVIK Developer") Then
          colConfigurations.Item(1).DisableLoginCount = True
        End If

        If Not colConfigurations.Item(1).DisableLoginCount Then
          'first check for the password being used - if it is the
          'supervisor password then ignore the login count
          If rfrmlogin IsNot Nothing Then
            If rfrmlogin.txtPassword.Text <> strSupervisorPwd Then
              If vobjUser.LastLoggedIn <> Today Then
                vobjUser.LoginCount = 0
              End If
              If vobjUser.LoginCount = 2 Then
                DisplayInformationMessage("The maximum number of supervisor logins have been used.")
                End
              Else
                vobjUser.LoginCount = vobjUser.LoginCount + 1
                vobjUser.LastLoggedIn = Today
              End If
            End If
          End If
        End If
      End If
    End If

    'this is not exactly true - the operation may have one or
    'more validation warnings or comments - check for this
    SetUserToLoggedIn = True

    vobjUser.LoggedOn = True
    gobjGlobalData.CurrentUser = vobjUser

    'update the database
    gobjVELRERIX.TorteTecUpdateEntity("User", vobjUser)

    Exit Function

SetUserToLoggedIn_Err:

    With Err
      If UCase$(.Source) = "NORSAVEL" Then
        .Source = "modMain." & mcstrProcName
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function PopulateCompanyCombo(ByRef rcboCompany As ComboBox) As Boolean
    'Purpose : To populate the companies' combo box, with the names of the companies
    '          that the user can view.
    Const mcstrProcName As String = "PopulateCompanyCombo"

    Dim colCompanys As VELRERIX.clsCompanys
    Dim objCompany As VELRERIX.clsCompany
    Dim blnOK As Boolean
    Dim strDataField As String
    Dim ocurCurrent As Cursor
    Dim colForms As FormCollection
    Dim rfrmMain As frmMain
    Dim strCompanyName As String

    strCompanyName = ""
    On Error GoTo PopulateCompanyCombo_Err

    colForms = Application.OpenForms()
    rfrmMain = CType(colForms("frmMain"), frmMain)


    'SDS06
    ocurCurrent = Cursor.Current
    Cursor.Current = Cursors.WaitCursor


    colCompanys = New VELRERIX.clsCompanys

    blnOK = ReturnCompaniesUserCanView(colCompanys)

    With rcboCompany
      .Items.Clear()

      If colCompanys.Count > 0 Then
        For Each objCompany In colCompanys.CollectionObj
          '726 - do we need a client ref or company name in the combo box
          If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo = True Then
            strCompanyName = objCompany.ClientNumber & " " & objCompany.CompanyName

            '713 remove trailing and leading spaces [20/08/2010]
            strCompanyName = strCompanyName.Trim()

            .Items.Add(New DataItem(objCompany.PKCompany, strCompanyName))
          Else
            '713 remove trailing and leading spaces [20/08/2010]
            .Items.Add(New DataItem(objCompany.PKCompany, _
                                  objCompany.CompanyName.Trim))
          End If
        Next objCompany

        If .Items.Count > 0 Then
          If gobjGlobalData.CurrentCompany.PKCompany <> -1 Then
            .SelectedIndex = GetListIndexFromItemDataCbo(rcboCompany, gobjGlobalData.CurrentCompany.PKCompany)
          Else
            .SelectedIndex = 0
          End If
          If .SelectedIndex = -1 Then     '[019]
            .SelectedIndex = 0
            SetNewCompany(rfrmMain.cboCompany.Text)       '[019]
          End If                                            '[019]
          If gobjGlobalData.CurrentCompany.PayPeriodsAccepted = False And gobjGlobalData.CurrentUser.QPayMode = True Then
            rcboCompany.BackColor = ColorTranslator.FromOle(&HFF)
          ElseIf gobjGlobalData.CurrentCompany.ParallelRun Then
            rcboCompany.BackColor = ColorTranslator.FromOle(&H80C0FF)
          Else
            rcboCompany.BackColor = SystemColors.Window
          End If
        End If
      End If
    End With

    Cursor.Current = ocurCurrent
    rfrmMain = Nothing

    PopulateCompanyCombo = blnOK

    Exit Function

PopulateCompanyCombo_Err:

    With Err
      If UCase$(.Source) = "NORSAVEL" Then
        .Source = "modMain." & mcstrProcName
      End If
      .Raise(Err.Number(), .Source, Err.Description())
    End With

  End Function
  Public Function PopulateCompanyComboFaster(ByRef rcboCompany As ComboBox, ByRef rrstCompanys As ADODB.Recordset) As Boolean
    'Purpose : To populate the companies' combo box, with the names of the companies
    '          that the user can view.
    Const mcstrProcName As String = "PopulateCompanyComboFaster"

    Dim colForms As FormCollection
    Dim rfrmMain As frmMain
    Dim colCompanys As VELRERIX.clsCompanys
    Dim objCompany As VELRERIX.clsCompany
    Dim blnOK As Boolean
    Dim ocurCurrent As Cursor
    Dim strCompanyName As String = ""


    Dim intCounter As Integer
    Dim strClientNumber As String = ""
    Dim strCompRef As String = ""
    Dim strCompParaRef As String = ""

    On Error GoTo PopulateCompanyComboFaster_Err

    colForms = Application.OpenForms()
    rfrmMain = CType(colForms("frmMain"), frmMain)


    'SDS06
    ocurCurrent = Cursor.Current
    Cursor.Current = Cursors.WaitCursor


    colCompanys = New VELRERIX.clsCompanys
    rrstCompanys = New ADODB.Recordset
    blnOK = ReturnCompaniesUserCanViewFaster(rrstCompanys, False)

    With rcboCompany
      .Items.Clear()

      If Not (rrstCompanys.BOF And rrstCompanys.EOF) Then
        rrstCompanys.MoveFirst() 'move to first record
        Do While Not rrstCompanys.EOF
          intCounter = CInt(rrstCompanys.Fields("lngPKCompany").Value)
          strCompParaRef = CStr(rrstCompanys.Fields("strCompanyName").Value)
          strClientNumber = CStr(rrstCompanys.Fields("strClientNumber").Value)
          If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
            strCompRef = strClientNumber & " " & strCompParaRef
            .Items.Add(New DataItem(intCounter, strCompRef.Trim))
          Else
            If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then
              strCompRef = strClientNumber & " " & strCompParaRef
              .Items.Add(New DataItem(intCounter, strCompRef.Trim))
            Else
              strCompRef = strCompParaRef & " " & strClientNumber
              .Items.Add(New DataItem(intCounter, strCompRef.Trim))
            End If
          End If
          rrstCompanys.MoveNext()
        Loop
      End If

      If .Items.Count > 0 Then
        If gobjGlobalData.CurrentCompany.PKCompany <> -1 Then
          .SelectedIndex = GetListIndexFromItemDataCbo(rcboCompany, gobjGlobalData.CurrentCompany.PKCompany)
        Else
          .SelectedIndex = 0
        End If
        If .SelectedIndex = -1 Then     '[019]
          .SelectedIndex = 0
          SetNewCompany(rfrmMain.cboCompany.Text.Trim)       '[019]
        End If                                            '[019]
        If gobjGlobalData.CurrentCompany.PayPeriodsAccepted = False And gobjGlobalData.CurrentUser.QPayMode = True Then
          rcboCompany.BackColor = ColorTranslator.FromOle(&HFF)
        ElseIf gobjGlobalData.CurrentCompany.ParallelRun Then
          rcboCompany.BackColor = ColorTranslator.FromOle(&H80C0FF)
        Else
          rcboCompany.BackColor = SystemColors.Window
        End If
      End If
    End With

    Cursor.Current = ocurCurrent
    rfrmMain = Nothing

    PopulateCompanyComboFaster = blnOK

    Exit Function

PopulateCompanyComboFaster_Err:

    With Err
      If UCase$(.Source) = "NORSAVEL" Then
        .Source = "modMain." & mcstrProcName
      End If
      .Raise(Err.Number(), .Source, Err.Description())
    End With

  End Function

  Public Function CalculateAdditionTotals(ByRef rcolPayAdditions As VELRERIX.clsPayAdditionDeductions) As Double

    Dim dblTemp As Double
    Dim objAdditionDeduction As VELRERIX.clsAdditionDeduction
    Dim colAdditionDeductions As VELRERIX.clsAdditionDeductions
    Dim intCounter As Integer
    Dim blnOK As Boolean

    On Error GoTo CalculateAdditionTotals_Err

    For intCounter = 1 To rcolPayAdditions.Count
      colAdditionDeductions = New VELRERIX.clsAdditionDeductions
      blnOK = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", _
                                         CInt(rcolPayAdditions.Item(intCounter).FKAdditionDeduction), _
                                         colAdditionDeductions)
      'populate the al collections
      If colAdditionDeductions.Count > 0 Then
        'create the price / rate for each addition
        If colAdditionDeductions(1).Var Then
          'variable addition = add the amount
          If rcolPayAdditions(intCounter).Amount <> 0 Then
            dblTemp = dblTemp + rcolPayAdditions.Item(intCounter).Amount
          End If
        Else                                                                '[V2.2.000]
          'was there any amount entered?                                    '[V2.1.001]
          If rcolPayAdditions(intCounter).Hours Then
            'hourly addition                          - not sure the rules that I'm using here are too clever
            'was there any parameter set?
            If colAdditionDeductions(1).Multiplier <> 0 Then
              'calculate amount
              If colAdditionDeductions(1).OptionalRate = 0.0# Then
                'New 1.2.098(b)
                dblTemp = dblTemp + _
                  FormatString(FormatString(colAdditionDeductions(1).Multiplier * _
                  gobjGlobalData.CurrentEmployee.PayRate, "###################0.0000") * _
                  rcolPayAdditions(intCounter).NumberOfHours, "################0.00")
              Else
                'Enhancement 1.4.001 Optional Rates on first 2 Tabs
                dblTemp = dblTemp + _
                  FormatString(FormatString(colAdditionDeductions(1).Multiplier * _
                  colAdditionDeductions(1).OptionalRate, "###################0.0000") * _
                  rcolPayAdditions(intCounter).NumberOfHours, "################0.00")
              End If
            End If
          Else
            'fixed amount
            If rcolPayAdditions(intCounter).Amount <> 0 Then
              dblTemp = dblTemp + rcolPayAdditions.Item(intCounter).Amount
            End If
          End If
        End If
      Else
        'should never happen - DON'T TAKE THE ADDITION
      End If
    Next intCounter

    objAdditionDeduction = Nothing
    colAdditionDeductions = Nothing

    CalculateAdditionTotals = dblTemp

    Exit Function

CalculateAdditionTotals_Err:

    With Err
      If UCase$(.Source) = "NORSAVEL" Then
        .Source = "modMain.CalculateAdditionTotals"
      End If
      .Raise(Err.Number(), .Source, Err.Description())
    End With

  End Function

End Module
