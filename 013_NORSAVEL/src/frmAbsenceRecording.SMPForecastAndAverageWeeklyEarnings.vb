' Checks earlier SPP and SMP pay records against a new start date, validates the absence entry,
' and produces an SMP forecast report from average weekly earnings. RunSMPForecastReport finds the
' chosen record in the form's mcolEmployeeSMPs collection by position. It can then rebuild average
' weekly earnings from pay history, or from a dialog whose rows PopulateAverageWeeklyEarnings
' stores, and it writes the figure back to that record. It caps the weekly rates and passes the
' values to the report through gObjReportValues. Each function's error handler re-raises the
' error, relabelling its source only when the source matches the application's own name.
Partial Friend Class frmAbsenceRecording
  Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

#Region "RadioButton events"

  Private Sub optBasicPayAdjustment_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBasicPayAdjustment.CheckedChanged
    ' eventSender is late bound. Acting only when an option becomes checked ignores the event
    ' raised by the option being cleared, so one user choice sets Dirty once.
    If eventSender.Checked Then
      Dim Index As Short = optBasicPayAdjustment.GetIndex(eventSender)
      Dirty = True
    End If
  End Sub

#End Region

#Region "Functions"
  ''' <summary>
  ''' Returns True unless some pay record of the current employee has an SPP or SMP period that
  ''' ended shortly before vdatStartDate. Only the kinds flagged by vblnSPP and vblnSMP are checked,
  ''' and vblnSAP is not read here. If no pays are found the function returns True.
  ''' </summary>
  Private Function CheckStatutoryDate(ByVal vblnSAP As Boolean, ByVal vblnSPP As Boolean, ByVal vblnSMP As Boolean, ByVal vdatStartDate As Date) As Boolean
    On Error GoTo ErrorHandler

    Dim vcolPays As VELRERIX.clsPays
    Dim vblnNoAdd As Boolean = True

    vcolPays = New VELRERIX.clsPays

    vcolPays = New VELRERIX.clsPays
    If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, vcolPays) Then
      Dim vintCount As Integer
      Dim vintLoop1 As Integer
      Dim vcolSMPPay As VELRERIX.clsPaySMPs
      Dim vcolSPPPay As VELRERIX.clsPaySPPs
      Dim voblSMPPay As VELRERIX.clsPaySMP
      Dim voblSPPPay As VELRERIX.clsPaySPP
      vintCount = vcolPays.Count
      ' Pays are visited from the last collection item back to the first, and the first match
      ' found stops the whole scan.
      For vintLoop1 = vintCount To 1 Step -1
        If vblnSPP And vintLoop1 > 0 Then
          vcolSPPPay = New VELRERIX.clsPaySPPs
          If gobjVELRERIX.TorteTecSelectEntityByFK("PaySPP", "Pay", vcolPays(vintLoop1).PKPay, vcolSPPPay, "") Then
            For Each voblSPPPay In vcolSPPPay.CollectionObj
              ' Both bounds are strict. With a start date on a Monday, an SPP end date 10 days
              ' earlier blocks, but one exactly 14 days earlier does not, and neither does an end
              ' date equal to the start date.
              If voblSPPPay.SPPEndDate < vdatStartDate And voblSPPPay.SPPEndDate > DateAdd(DateInterval.WeekOfYear, -2, vdatStartDate) Then
                vblnNoAdd = False
                Exit For
              End If
            Next
            ' Leaves the outer pay loop as well, so later pays are never queried once a match is
            ' found.
            If Not vblnNoAdd Then Exit For
          End If
        End If
        'Second check the SMP records

        If vblnSMP And vintLoop1 > 0 And vdatStartDate <> Nothing Then
          vcolSMPPay = New VELRERIX.clsPaySMPs
          If gobjVELRERIX.TorteTecSelectEntityByFK("PaySMP", "Pay", vcolPays(vintLoop1).PKPay, vcolSMPPay, "") Then
            For Each voblSMPPay In vcolSMPPay.CollectionObj
              ' SMP uses a wider window, ending strictly within the four calendar months before
              ' the start date.
              If voblSMPPay.SMPEndDate < vdatStartDate And voblSMPPay.SMPEndDate > DateAdd(DateInterval.Month, -4, vdatStartDate) Then
                vblnNoAdd = False
                Exit For
              End If
            Next
            If Not vblnNoAdd Then Exit For
          End If
        End If
      Next
    End If

    Return vblnNoAdd

ErrorHandler:

    ' Errors whose source is the application name, compared case-insensitively, are relabelled
    ' with this routine's name, then raised again to the caller.
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmEmployeeChanges.CheckStatutoryDate"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Sets the adoption and certificate boxes from the absence type position. Only index 0 ticks
  ''' adoption, and index 3 also clears the declaration box. Indexes above 3 leave every box as it
  ''' was.
  ''' </summary>
  Public Function SetDefaults()

    Dim vblnOK As Boolean = False

    Select Case cboAbsenceType.SelectedIndex
      Case -1
        chkAdoption.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkCertificate.CheckState = System.Windows.Forms.CheckState.Unchecked
      Case 0
        chkAdoption.CheckState = System.Windows.Forms.CheckState.Checked
        chkCertificate.CheckState = System.Windows.Forms.CheckState.Unchecked
      Case 1
        chkAdoption.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkCertificate.CheckState = System.Windows.Forms.CheckState.Unchecked
      Case 2
        chkAdoption.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkCertificate.CheckState = System.Windows.Forms.CheckState.Unchecked
      Case 3
        chkAdoption.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkCertificate.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkDeclarationProvided.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Select

    Return vblnOK

  End Function

  ''' <summary>
  ''' Returns False only for the SMP date-order rule. The index 2 message is informational and never
  ''' fails validation.
  ''' </summary>
  Private Function ValidateForm() As Boolean
    On Error GoTo ErrorHandler

    Dim vblnOK As Boolean = True

    ' Type index 2 with both adoption and certificate checked shows an information message;
    ' validation continues.
    If cboAbsenceType.SelectedIndex = 2 Then
      If chkAdoption.CheckState = System.Windows.Forms.CheckState.Checked And chkCertificate.CheckState = System.Windows.Forms.CheckState.Checked Then
        DisplayInformationMessage("Please keep SC3 tear off slip provided by employee")
      End If
    End If


    ' Matches on the displayed type text rather than the index used elsewhere, so the rule depends
    ' on the list item reading exactly SMP.
    If cboAbsenceType.Text = "SMP" Then
      ' The rule runs only when both fields parse as dates, so a blank or partial date passes this
      ' check.
      If IsDate(mecActualDate.Text) And IsDate(mecLeaveStart.Text) Then
        Dim mTempDateJulianA As Integer 'These are the Julian date conversion variables
        Dim mTempDateJulianB As Integer
        With mecActualDate
          mTempDateJulianA = CDate2Julian(.Text)
        End With
        With mecLeaveStart
          mTempDateJulianB = CDate2Julian(.Text)
        End With

        ' The dates are compared as Julian day numbers. An actual date one day after leave start
        ' fails and puts the cursor in the actual date field, while equal dates pass.
        If mTempDateJulianA > mTempDateJulianB Then
          DisplayValidationMessage("Leave has already started - the actual date is only required if the date of birth is earlier than the leave start date")
          SelectMaskedEditText(mecActualDate, 0)
          vblnOK = False
        End If
      End If
    End If

    Return vblnOK

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmEmployeeChanges.ValidateForm"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Builds and runs the forecast report for the SMP record whose key is vlngEmployeeSMP. Along the
  ''' way it may delete and recreate the employee's stored average weekly earnings and update that
  ''' SMP record.
  ''' </summary>
  Private Function RunSMPForecastReport(ByVal vlngEmployeeSMP As Long) As Boolean
    Dim vobjAverageWeeklyEarningsRules As VELRERIX.clsAverageWeeklyEarningss

    Dim vblnCallFromMedical As Boolean = False

    Dim vdatAverageWeeklyEarnings As Double
    Dim vdblWeeklySMPCurrentTaxYear As Double
    Dim vdblWeeklySMPPreviousTaxYear As Double
    Dim vlngWeeksInPreviousTaxYear As Long
    Dim vintCount As Integer
    Dim vobjPayEx As BELDAVO.PAYEX
    Dim vintSMPDate As Integer
    Dim vdatSMPLeaveStart As Date
    Dim vlngSMPWeek As Long
    Dim vlngEmployeeSMPCountWeeks As Long
    Dim vblnResult As Boolean
    Dim vblnAWECreated As Boolean
    Dim vblnPrecludeAWECalculation As Boolean
    Dim vobjAverageWeeklyEarningsObject As frmAverageWeeklyEarnings
    Dim vcolPayskip As VELRERIX.clsPays
    Dim vcolLastYearPayskip As VELRERIX.clsLastYearPays
    Dim vstrMessage As String
    Dim vdsReport As New DataSet
    Dim vlngMsgboxResponse As Long

    vobjAverageWeeklyEarningsRules = New VELRERIX.clsAverageWeeklyEarningss
    vblnPrecludeAWECalculation = False

    Dim vobjEmployeeSMP As New VELRERIX.clsEmployeeSMP
    On Error GoTo ErrorHandler

    ' Counts 1-based positions so the match number can be used directly as the collection Item
    ' index. For example, a key found on the third record gives vlngSMPWeek = 3.
    For Each vobjEmployeeSMP In mcolEmployeeSMPs.CollectionObj
      vlngEmployeeSMPCountWeeks = vlngEmployeeSMPCountWeeks + 1
      If vobjEmployeeSMP.PKEmployeeSMP = vlngEmployeeSMP Then
        vlngSMPWeek = vlngEmployeeSMPCountWeeks
        Exit For
      End If
    Next
    If mcolEmployeeSMPs.Count > 0 Then
      vdatAverageWeeklyEarnings = mcolEmployeeSMPs.Item(vlngSMPWeek).AverageWeeklyEarnings
    End If

    ' Loads any average weekly earnings rows already stored for the employee. Their count alone
    ' decides whether the user is asked about recalculation.
    vblnResult = gobjVELRERIX.TorteTecSelectEntityByFK("AverageWeeklyEarnings", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, vobjAverageWeeklyEarningsRules, "")

    ' With no figure on the record and no stored rows, calculation is forced without asking.
    If vdatAverageWeeklyEarnings = 0 And vobjAverageWeeklyEarningsRules.Count = 0 Then
      vblnPrecludeAWECalculation = True
    End If

    If vblnPrecludeAWECalculation = False Then
      ' Answering Yes zeroes the figure and deletes the employee's stored rows before
      ' recalculating, so the dialog's later inserts do not mix with old rows.
      vstrMessage = "Do you wish to recalculate Average Weekly Earnings?"
      vlngMsgboxResponse = MsgBox(vstrMessage, CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), gobjGlobalData.CurrentVariant.ApplicationTitle)
      If vlngMsgboxResponse = MsgBoxResult.Yes Then
        vdatAverageWeeklyEarnings = 0
        vblnResult = gobjVELRERIX.TorteTecDeleteEntityByFK("AverageWeeklyEarnings", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee)
        vblnPrecludeAWECalculation = True
      End If
    End If


    If vblnPrecludeAWECalculation Then

      vcolPayskip = New VELRERIX.clsPays
      vcolLastYearPayskip = New VELRERIX.clsLastYearPays

      ' Current pays are preferred, and last year's pays are used only when none exist. Either way
      ' the employee key and TaxWM come from the last item of the collection, and vintCount is
      ' passed along and later reported as Divisor.
      If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, vcolPayskip) Then
        If Not CalculateAverageWeeklyEarnings(vdatAverageWeeklyEarnings, lblQualifyingWeek.Text, vcolPayskip.Item(vcolPayskip.Count).FKEmployee, vcolPayskip.Item(vcolPayskip.Count).TaxWM, vintCount, False) Then
          vblnCallFromMedical = True
        End If
      ElseIf gobjVELRERIX.TorteTecSelectLastYearPaysLatestbyEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, vcolLastYearPayskip) Then
        If Not CalculateAverageWeeklyEarnings(vdatAverageWeeklyEarnings, lblQualifyingWeek.Text, vcolLastYearPayskip.Item(vcolLastYearPayskip.Count).FKEmployee, vcolLastYearPayskip.Item(vcolLastYearPayskip.Count).TaxWM, vintCount, False) Then
          vblnCallFromMedical = True
        End If
      Else
        vblnCallFromMedical = True
      End If
      'Call from Medical window as the pay records are not sufficient to calculate AWE
      If vblnCallFromMedical Then
        vobjAverageWeeklyEarningsObject = New frmAverageWeeklyEarnings
        vobjAverageWeeklyEarningsObject.SearchDate = CDate(lblQualifyingWeek.Text)
        vobjAverageWeeklyEarningsObject.ShowDialog()
        vdatAverageWeeklyEarnings = vobjAverageWeeklyEarningsObject.AverageWeeklyEarnings
        PopulateAverageWeeklyEarnings(vobjAverageWeeklyEarningsObject, vblnAWECreated)
        vobjAverageWeeklyEarningsObject.Dispose()
      End If

      ' Format returns text at five decimals, which converts back to Double. For example,
      ' 123.4567891 becomes 123.45679.
      vdatAverageWeeklyEarnings = Format(vdatAverageWeeklyEarnings, "0.00000")

      ' The figure is saved to the selected SMP record only on the recalculation path. When the
      ' prompt is declined, the stored figure is used unchanged.
      mcolEmployeeSMPs.Item(vlngSMPWeek).AverageWeeklyEarnings = vdatAverageWeeklyEarnings
      If gobjVELRERIX.TorteTecUpdateEntity("EmployeeSMP", mcolEmployeeSMPs.Item(vlngSMPWeek)) Then
      End If


    End If

    'Run SMP Forecast report

    'Populate the Dataset for Reports
    '------------------------------------------

    vintSMPDate = RightString("06/04/2017", 4)
    ' The tax year is the last four characters of the fixed date string. PAYErr is preset before
    ' SMPRATES, and any nonzero value left afterwards raises an error.
    vobjPayEx = New BELDAVO.PAYEX
    With vobjPayEx
      .TaxYear = vintSMPDate
      .PAYErr = &H7FFFS
      .PayDate = CShort(1)
      .PAYErr = &H7FFFS
      .SMPRATES()
      vdblWeeklySMPCurrentTaxYear = CDbl(.SMPLower)
      If .PAYErr Then
        Err.Raise(vbObjectError + 1, "frmEmployeeChanges.RunSMPForecastReport", "Error " & CStr(.PAYErr) & " occured in PAYE1718.DLL")
      End If
    End With

    ' The weekly rate is the lower of SMPLower and 90% of average weekly earnings. With earnings
    ' of 100 and SMPLower 140, the rate becomes 90.
    If vdatAverageWeeklyEarnings * 0.9 < vdblWeeklySMPCurrentTaxYear Then
      vdblWeeklySMPCurrentTaxYear = vdatAverageWeeklyEarnings * 0.9
    End If

    ' The comparison value acts as a no-date marker, so the expected date is used when no notified
    ' leave start was recorded.
    If mcolEmployeeSMPs.Item(vlngSMPWeek).NotifiedLeaveStart <> #1/1/1800# Then
      vdatSMPLeaveStart = mcolEmployeeSMPs.Item(vlngSMPWeek).NotifiedLeaveStart
    Else
      vdatSMPLeaveStart = mcolEmployeeSMPs.Item(vlngSMPWeek).ExpectedDate
    End If

    ' Counts week boundaries from leave start up to the fixed date, then clamps the result to
    ' 0–33. A start 40 weeks earlier gives 33, and a start after the date gives 0.
    vlngWeeksInPreviousTaxYear = DateDiff(DateInterval.WeekOfYear, vdatSMPLeaveStart, CDate("06/04/2017"))
    If vlngWeeksInPreviousTaxYear < 1 Then
      vlngWeeksInPreviousTaxYear = 0
    ElseIf vlngWeeksInPreviousTaxYear > 33 Then
      vlngWeeksInPreviousTaxYear = 33
    End If

    ' The effective leave start (notified, else expected) decides whether the previous year's rate
    ' is fetched here.
    If CDate2Julian(vdatSMPLeaveStart) < CDate2Julian(CDate("06/04/2017")) Then
      ' Uses the year before the one taken from the fixed date string, with the same 90% cap
      ' applied. When leave starts on or after that date, the previous-year rate stays 0.
      vintSMPDate = RightString("06/04/2017", 4) - 1
      vobjPayEx = New BELDAVO.PAYEX
      With vobjPayEx
        .TaxYear = vintSMPDate
        .PAYErr = &H7FFFS
        .PayDate = CShort(1)
        .PAYErr = &H7FFFS
        .SMPRATES()
        vdblWeeklySMPPreviousTaxYear = CDbl(.SMPLower)
        If .PAYErr Then
          Err.Raise(vbObjectError + 1, "frmEmployeeChanges.RunSMPForecastReport", "Error " & CStr(.PAYErr) & " occured in PAYE1718.DLL")
        End If
      End With
      If vdatAverageWeeklyEarnings * 0.9 < vdblWeeklySMPPreviousTaxYear Then
        vdblWeeklySMPPreviousTaxYear = vdatAverageWeeklyEarnings * 0.9
      End If
    End If

    ' The report runs only for a positive earnings figure. A zero figure produces no report,
    ' although any recalculated value has already been saved.
    If vdatAverageWeeklyEarnings > 0 Then
      With gObjReportValues
        .WeeklySMPCurrentTaxYear = vdblWeeklySMPCurrentTaxYear
        .WeeklySMPPreviousTaxYear = vdblWeeklySMPPreviousTaxYear
        .WeeksInPreviousTaxYear = vlngWeeksInPreviousTaxYear
        .AverageWeeklyEarnings = vdatAverageWeeklyEarnings
        .QualifyingWeek = CDate(lblQualifyingWeek.Text)
        .AWECreated = vblnAWECreated
        .FKEmployeeSMP = vlngEmployeeSMP
        .Divisor = vintCount
      End With
      RunReportDll(197, vdsReport, False, Nothing)
    End If


    ' Returns the last data-call outcome stored in vblnResult: the earnings select, or the delete
    ' when recalculation was accepted.
    Return vblnResult

ErrorHandler:

    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmEmployeeChanges.RunSMPForecastReport"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Inserts one earnings row per dialog line, for up to eight payslip date and amount pairs. Each
  ''' row gets the current employee and user. rblnAWECreated becomes True if any line is stored and
  ''' is otherwise left as passed.
  ''' </summary>
  Public Function PopulateAverageWeeklyEarnings(ByVal vobjAverageWeeklyEarningsObject As frmAverageWeeklyEarnings, ByRef rblnAWECreated As Boolean) As Boolean
    On Error GoTo ErrorHandler

    Dim vobjAverageWeeklyEarnings As VELRERIX.clsAverageWeeklyEarnings
    Dim vblnOK As Boolean

    If IsDate(vobjAverageWeeklyEarningsObject.mecPayDate1.Text) And vobjAverageWeeklyEarningsObject._txtAmount_0.Text <> "" Then
      vobjAverageWeeklyEarnings = New VELRERIX.clsAverageWeeklyEarnings
      With vobjAverageWeeklyEarnings
        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
        .FKUser = gobjGlobalData.CurrentUser.PKUser
        .PayslipDate = vobjAverageWeeklyEarningsObject.mecPayDate1.Text
        .GrossPay = vobjAverageWeeklyEarningsObject._txtAmount_0.Text
        vblnOK = gobjVELRERIX.TorteTecInsertEntity("AverageWeeklyEarnings", vobjAverageWeeklyEarnings, -1)
      End With
      ' Each inserted payslip line sets the created flag.
      rblnAWECreated = True
    End If

    If IsDate(vobjAverageWeeklyEarningsObject.mecPayDate2.Text) And vobjAverageWeeklyEarningsObject._txtAmount_1.Text <> "" Then
      vobjAverageWeeklyEarnings = New VELRERIX.clsAverageWeeklyEarnings
      With vobjAverageWeeklyEarnings
        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
        .FKUser = gobjGlobalData.CurrentUser.PKUser
        .PayslipDate = vobjAverageWeeklyEarningsObject.mecPayDate2.Text
        .GrossPay = vobjAverageWeeklyEarningsObject._txtAmount_1.Text
        vblnOK = gobjVELRERIX.TorteTecInsertEntity("AverageWeeklyEarnings", vobjAverageWeeklyEarnings, -1)
      End With
      rblnAWECreated = True
    End If

    If IsDate(vobjAverageWeeklyEarningsObject.mecPayDate3.Text) And vobjAverageWeeklyEarningsObject._txtAmount_2.Text <> "" Then
      vobjAverageWeeklyEarnings = New VELRERIX.clsAverageWeeklyEarnings
      With vobjAverageWeeklyEarnings
        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
        .FKUser = gobjGlobalData.CurrentUser.PKUser
        .PayslipDate = vobjAverageWeeklyEarningsObject.mecPayDate3.Text
        .GrossPay = vobjAverageWeeklyEarningsObject._txtAmount_2.Text
        vblnOK = gobjVELRERIX.TorteTecInsertEntity("AverageWeeklyEarnings", vobjAverageWeeklyEarnings, -1)
      End With
      rblnAWECreated = True
    End If

    If IsDate(vobjAverageWeeklyEarningsObject.mecPayDate4.Text) And vobjAverageWeeklyEarningsObject._txtAmount_3.Text <> "" Then
      vobjAverageWeeklyEarnings = New VELRERIX.clsAverageWeeklyEarnings
      With vobjAverageWeeklyEarnings
        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
        .FKUser = gobjGlobalData.CurrentUser.PKUser
        .PayslipDate = vobjAverageWeeklyEarningsObject.mecPayDate4.Text
        .GrossPay = vobjAverageWeeklyEarningsObject._txtAmount_3.Text
        vblnOK = gobjVELRERIX.TorteTecInsertEntity("AverageWeeklyEarnings", vobjAverageWeeklyEarnings, -1)
      End With
      rblnAWECreated = True
    End If

    If IsDate(vobjAverageWeeklyEarningsObject.mecPayDate5.Text) And vobjAverageWeeklyEarningsObject._txtAmount_4.Text <> "" Then
      vobjAverageWeeklyEarnings = New VELRERIX.clsAverageWeeklyEarnings
      With vobjAverageWeeklyEarnings
        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
        .FKUser = gobjGlobalData.CurrentUser.PKUser
        .PayslipDate = vobjAverageWeeklyEarningsObject.mecPayDate5.Text
        .GrossPay = vobjAverageWeeklyEarningsObject._txtAmount_4.Text
        vblnOK = gobjVELRERIX.TorteTecInsertEntity("AverageWeeklyEarnings", vobjAverageWeeklyEarnings, -1)
      End With
      rblnAWECreated = True
    End If

    If IsDate(vobjAverageWeeklyEarningsObject.mecPayDate6.Text) And vobjAverageWeeklyEarningsObject._txtAmount_5.Text <> "" Then
      vobjAverageWeeklyEarnings = New VELRERIX.clsAverageWeeklyEarnings
      With vobjAverageWeeklyEarnings
        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
        .FKUser = gobjGlobalData.CurrentUser.PKUser
        .PayslipDate = vobjAverageWeeklyEarningsObject.mecPayDate6.Text
        .GrossPay = vobjAverageWeeklyEarningsObject._txtAmount_5.Text
        vblnOK = gobjVELRERIX.TorteTecInsertEntity("AverageWeeklyEarnings", vobjAverageWeeklyEarnings, -1)
      End With
      rblnAWECreated = True
    End If

    If IsDate(vobjAverageWeeklyEarningsObject.mecPayDate7.Text) And vobjAverageWeeklyEarningsObject._txtAmount_6.Text <> "" Then
      vobjAverageWeeklyEarnings = New VELRERIX.clsAverageWeeklyEarnings
      With vobjAverageWeeklyEarnings
        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
        .FKUser = gobjGlobalData.CurrentUser.PKUser
        .PayslipDate = vobjAverageWeeklyEarningsObject.mecPayDate7.Text
        .GrossPay = vobjAverageWeeklyEarningsObject._txtAmount_6.Text
        vblnOK = gobjVELRERIX.TorteTecInsertEntity("AverageWeeklyEarnings", vobjAverageWeeklyEarnings, -1)
      End With
      rblnAWECreated = True
    End If

    If IsDate(vobjAverageWeeklyEarningsObject.mecPayDate8.Text) And vobjAverageWeeklyEarningsObject._txtAmount_7.Text <> "" Then
      vobjAverageWeeklyEarnings = New VELRERIX.clsAverageWeeklyEarnings
      With vobjAverageWeeklyEarnings
        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
        .FKUser = gobjGlobalData.CurrentUser.PKUser
        .PayslipDate = vobjAverageWeeklyEarningsObject.mecPayDate8.Text
        .GrossPay = vobjAverageWeeklyEarningsObject._txtAmount_7.Text
        vblnOK = gobjVELRERIX.TorteTecInsertEntity("AverageWeeklyEarnings", vobjAverageWeeklyEarnings, -1)
      End With
      rblnAWECreated = True
    End If

    ' Insert results in vblnOK do not change the outcome, and failures surface as raised errors
    ' instead of a False return.
    Return True

ErrorHandler:

    With Err
      ' Unlike the other handlers, the source is compared to the assembly name exactly, without
      ' upper-casing.
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "frmEmployeeChanges.PopulateAverageWeeklyEarnings"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function


#End Region
End Class
