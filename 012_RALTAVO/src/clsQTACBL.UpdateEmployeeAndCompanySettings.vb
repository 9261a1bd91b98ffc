' Methods of a partial business class that change employee, company and pension-fund rows, or read
' lists of sections and companies, all through the shared connection mcnnTorteTec and the
' data-access object mobjTalmevikDA. Each method builds an ADODB command whose timeout comes from
' TimeDelay. It then runs the command with TalmevikExecuteCommand (updates) or
' TalmevikGetRecordset (reads) and turns the outcome into a Boolean. Update methods pass the
' affected-row count back through rlngRecordsAffected and return False whenever that count is
' zero, even if the call itself raised no error. Every method shares the same error handler, which
' tags errors with the class and method name and raises them again to the caller.
Option Strict Off
Option Explicit On

Imports ADODB
Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

  ''' <summary>
  ''' Writes one strEmailPassword value onto every employee row of the given company. The result is
  ''' the Boolean from TalmevikExecuteCommand, but it becomes False when no row was touched; for
  ''' example, a company key with no employees gives a count of 0 and a result of False.
  ''' </summary>
  Public Function TorteTecUpdateEmployeePassword(ByVal vlngCompanyPK As Integer, ByVal vstrEmailPassword As String, ByRef rlngRecordsAffected As Integer) As Boolean

    'Update tblEmployee passwords
    '**********************************************************************
    ' Description: The procedure updates the password field in the employee table
    '              so that the password can be used to look
    '              after password protected accounts
    ' Parameters: 
    '             rlngRecordsAffected : get the count of employee records updated
    '             vlngCompanyPK: filter the company
    ' Change History:
    ' 12/01/2006 - Created
    ' 16/01/2009 Added company
    '***********************************************************************

    On Error GoTo ErrLabel

    Dim lobjCommand As ADODB.Command
    Dim lblnOK As Boolean
    Dim lrsADO As ADODB.Recordset
    Dim lstrSQL As String

    lobjCommand = New ADODB.Command
    lobjCommand.CommandTimeout = Me.TimeDelay

    With lobjCommand
      .ActiveConnection = mcnnTorteTec
      .CommandType = CommandTypeEnum.adCmdText

      ' Single quotes in the value are doubled so the text stays one SQL literal: ab'c is sent as
      ' 'ab''c'. The company key is numeric and is appended as it is.
      lstrSQL = "UPDATE tblEmployee " & _
                "SET tblEmployee.strEmailPassword = '" & Replace(vstrEmailPassword, "'", "''") & "' " & _
                "WHERE tblEmployee.lngFKCompany = " & vlngCompanyPK
      .CommandText = lstrSQL
    End With

    lrsADO = New ADODB.Recordset
    lblnOK = mobjTalmevikDA.TalmevikExecuteCommand(lobjCommand, rlngRecordsAffected, "")

    lobjCommand = Nothing
    lrsADO = Nothing

    'Indicate whether the update was successful or not
    If rlngRecordsAffected = 0 Then
      ' A company with no employees and a key that matches nothing look the same to the caller,
      ' because both report 0 rows and False.
      lblnOK = False
    End If

    TorteTecUpdateEmployeePassword = lblnOK
Exit Function

ErrLabel:
    With Err
      ' The source is renamed only when it equals the application title, compared without regard
      ' to case. Errors coming from ADO or other components keep their own source, and Raise
      ' passes on the original number and description.
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecUpdateEmployeePassword"
      End If
      'Raise the error
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Sets blnIrregularPayment to 1 for the company's employees, optionally narrowed by division,
  ''' location and department. For example, company 5, division 0, location 3 and department 7 give
  ''' WHERE lngFKCompany = 5 and lngFKLocation = 3 and lngFKDepartment = 7, because the division key
  ''' of 0 adds no filter.
  ''' </summary>
  Public Function TorteTecUpdateIrregularPayment(ByVal vlngCompanyPK As Integer, ByVal vlngFKDepartment As Integer, ByVal vlngFKDivision As Integer, ByVal vlngFKLocation As Integer, ByRef rlngRecordsAffected As Integer) As Boolean
    '**********************************************************************
    ' Description:  to set employee irrregular pay to true
    ' Parameters: 
    '             rlngRecordsAffected : get the count of employee records updated
    '             vlngCompanyPK: filter the company code
    '             lngFKDepartment,lngFKDivision,lngFKLocation :FK Fields in tblEmployee
    ' Change History:
    ' 04/01/2008 - Created
    '***********************************************************************

    On Error GoTo ErrLabel

    Dim lobjCommand As ADODB.Command
    Dim lblnOK As Boolean
    Dim lrsADO As ADODB.Recordset
    Dim lstrSQL As String

    lobjCommand = New ADODB.Command
    lobjCommand.CommandTimeout = Me.TimeDelay

    With lobjCommand
      .ActiveConnection = mcnnTorteTec
      .CommandType = CommandTypeEnum.adCmdText

      lstrSQL = "UPDATE tblEmployee " & _
                 "SET tblEmployee.blnIrregularPayment = 1 " & _
                 "WHERE tblEmployee.lngFKCompany = " & vlngCompanyPK

      ' Only keys greater than zero add a filter, and every added filter is joined with AND. Each
      ' one therefore narrows the set of rows and never widens it.
      If vlngFKDivision > 0 Then
        lstrSQL = lstrSQL & " and  tblEmployee.lngFKDivision = " & vlngFKDivision
      End If
      If vlngFKLocation > 0 Then
        lstrSQL = lstrSQL & " and  tblEmployee.lngFKLocation = " & vlngFKLocation
      End If
      If vlngFKDepartment > 0 Then
        lstrSQL = lstrSQL & " and tblEmployee.lngFKDepartment = " & vlngFKDepartment
      End If

      .CommandText = lstrSQL
    End With

    lrsADO = New ADODB.Recordset
    lblnOK = mobjTalmevikDA.TalmevikExecuteCommand(lobjCommand, rlngRecordsAffected, "")

    lobjCommand = Nothing
    lrsADO = Nothing

    'Indicate whether the update was successful or not
    If rlngRecordsAffected = 0 Then
      lblnOK = False
    End If

    TorteTecUpdateIrregularPayment = lblnOK
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecUpdateIrregularPayment"
      End If
      'Raise the error
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' For each non-subcontractor employee of the company that has no fund flagged as auto-enrolment,
  ''' inserts one EmployeePensionFund record built from the parameters. rlngRecordsAffected receives
  ''' the number of inserts that succeeded. Employees that already have such a fund are skipped, so
  ''' running it again for the same company adds nothing for them.
  ''' </summary>
  Public Function TorteTecUpdateAEPensionScheme( _
                       ByVal vlngFKAEPensionScheme As Integer, ByVal vlngPKCompany As Long, _
                        ByVal vdblErPercentage As Double, ByVal vdblEePercentage As Double, ByVal vstrSchemeRef As String, _
                        ByVal vblnErPaysEeNIRebate As Boolean, ByVal vlngFKLUPensionSchemeType As Long, ByVal vblnSalaryExchange As Boolean, _
                        ByVal vdblErNICReinvestment As Double, _
                        ByVal vlngFKAEGroup As Long, ByVal vlngFKPaymentSource As Long, ByRef rlngRecordsAffected As Integer) As Boolean

    '**********************************************************************
    ' Description: This function adds an  pension scheme that is A/E
    '
    ' Change History:
    ' // - // - Created
    ' 09/02/2009 Edited
    '***********************************************************************
    On Error GoTo ErrLabel

    Dim lintCount As Integer

    Dim rsEmployees As ADODB.Recordset
    Dim rsEmpPenFunds As ADODB.Recordset

    Dim lngPKEmployee As Long
    Dim objEmpPensFund As clsEmployeePensionFund
    Dim lblnOK As Boolean
    Dim lstrSQL As String
    Dim lcmdSelectCommand As ADODB.Command
    Dim lcmdEmployeeSelect As ADODB.Command

    lcmdSelectCommand = New ADODB.Command
    lcmdSelectCommand.CommandTimeout = Me.TimeDelay
    With lcmdSelectCommand

      .ActiveConnection = mcnnTorteTec
      .CommandType = CommandTypeEnum.adCmdText
      ' Subcontractors, meaning rows with blnSubcontractor not 0, are left out, so they never
      ' receive the scheme.
      lstrSQL = "SELECT lngPKEmployee FROM tblEmployee " & _
                "where tblEmployee.blnSubcontractor = 0 and tblEmployee.lngFkCompany = " & vlngPKCompany
      .CommandText = lstrSQL
    End With
    rsEmployees = New ADODB.Recordset
    ' lblnOK is overwritten by each later lookup. The value returned at the end is therefore from
    ' the last TalmevikGetRecordset call, or from this one if the company has no employees. Insert
    ' results are counted separately in lintCount.
    lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdSelectCommand, rsEmployees, 1)

    ' BOF and EOF both true means the recordset is empty. In that case the loop is skipped and the
    ' method reports 0 records affected.
    If Not (rsEmployees.BOF And rsEmployees.EOF) Then

      rsEmployees.MoveFirst()

      Do While rsEmployees.EOF = False

        'Check if employee already has an A/E pension fund
        With rsEmployees
          lcmdEmployeeSelect = New ADODB.Command
          ' Looks for any existing fund of this employee with blnAEPension = 1, whatever scheme it
          ' belongs to.
          lstrSQL = "SELECT " & _
                    "lngPKEmployeePensionFund " & _
                    "From " & _
                    "tblEmployeePensionFund " & _
                  "WHERE " & _
                    "tblEmployeePensionFund.lngFKEmployee= " & .Fields("lngPKEmployee").Value & _
                  " and tblEmployeePensionFund.blnAEPension = 1 "
          With lcmdEmployeeSelect
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            .CommandText = lstrSQL
          End With
          rsEmpPenFunds = New ADODB.Recordset
          lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdEmployeeSelect, rsEmpPenFunds, 1)

          ' A count of 0 means the employee has no auto-enrolment fund yet. One or more matching
          ' rows skip the employee entirely.
          If rsEmpPenFunds.RecordCount = 0 Then

            ' Scheme, percentages, NI rebate, salary exchange, reinvestment, group and payment
            ' source come from the parameters. MainPension is always False, and AEPension,
            ' EmployerPercentage and EmployeePercentage are always 1.
            objEmpPensFund = New clsEmployeePensionFund
            With objEmpPensFund
              .FKEmployee = rsEmployees.Fields("lngPKEmployee").Value
              .FKLUPensionSchemeType = vlngFKLUPensionSchemeType
              .FKPensionFund = vlngFKAEPensionScheme
              .MainPension = False
              .AEPension = 1
              .EePercent = vdblEePercentage
              .ErPercent = vdblErPercentage
              .EmployerPercentage = 1
              .EmployeePercentage = 1
              .EmployerPaysEeNIRebate = vblnErPaysEeNIRebate
              .SalaryExchange = vblnSalaryExchange
              .ErNICReinvestment = vdblErNICReinvestment
              .FKAEGroup = vlngFKAEGroup
              .FKPaymentSource = vlngFKPaymentSource
            End With
            ' Only inserts that report success are counted. For example, with 10 eligible
            ' employees, 3 of whom already have a fund and 7 inserts succeed, rlngRecordsAffected
            ' ends as 7.
            If Me.TorteTecInsertEntity("EmployeePensionFund", objEmpPensFund, -1) Then
              lintCount = lintCount + 1
            End If
          End If

          ' This runs inside With rsEmployees, so it advances the outer employee list and not the
          ' per-employee lookup.
          Call .MoveNext()

        End With
      Loop
    End If
    rlngRecordsAffected = lintCount
    lcmdSelectCommand = Nothing
    rsEmployees = Nothing
    rsEmpPenFunds = Nothing
    lcmdEmployeeSelect = Nothing
    TorteTecUpdateAEPensionScheme = lblnOK

Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecUpdateAEPensionScheme"
      End If
      'Raise the error
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function
  ''' <summary>
  ''' Sets blnRTIEnabled to 1 on every company row in the given section, closed or not. A section
  ''' with no companies gives 0 rows and a result of False.
  ''' </summary>
  Public Function TorteTecUpdateCompanyRTIEnabled(ByVal vlngFKSection As Integer, ByRef rlngRecordsAffected As Integer) As Boolean

    '**********************************************************************
    ' Description: The procedure updates the rti enabled field of the company table
    '              so that when its ticked the company can take part in payroll ie add pay
    '              code and enter actuals
    ' Parameters:
    '             rlngRecordsAffected: Get the count of records affected
    ' Change History:
    '12/01/2006 - Created
    '***********************************************************************

    On Error GoTo ErrLabel

    Dim lobjCommand As ADODB.Command
    Dim lblnOK As Boolean
    Dim lrsADO As ADODB.Recordset
    Dim lstrSQL As String

    lobjCommand = New ADODB.Command
    lobjCommand.CommandTimeout = Me.TimeDelay

    With lobjCommand
      .ActiveConnection = mcnnTorteTec
      .CommandType = CommandTypeEnum.adCmdText
      lstrSQL = "UPDATE tblCompany SET tblCompany.blnRTIEnabled = 1 WHERE tblCompany.lngFKSection = " & vlngFKSection
      .CommandText = lstrSQL
    End With

    lrsADO = New ADODB.Recordset
    lblnOK = mobjTalmevikDA.TalmevikExecuteCommand(lobjCommand, rlngRecordsAffected, "")

    lobjCommand = Nothing
    lrsADO = Nothing

    'Indicate whether the update was successful or not
    If rlngRecordsAffected = 0 Then
      lblnOK = False
    End If

    TorteTecUpdateCompanyRTIEnabled = lblnOK
Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecUpdateCompanyRTIEnabled"
      End If
      'Raise the error
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function
  ''' <summary>
  ''' Writes vintHMRCPaymentQuarterly into blnHMRCPaymentQuarterly for the open companies of a
  ''' section. For example, a value of 1 produces SET ... = 1. Companies with blnClosed other than 0
  ''' are left alone, so a section whose companies are all closed returns False.
  ''' </summary>
  Public Function TorteTecUpdateCompanyHMRCPaymentQuarterly(ByVal vlngFKSection As Integer, ByVal vintHMRCPaymentQuarterly As Integer, ByRef rlngRecordsAffected As Integer) As Boolean

    '**********************************************************************
    ' Description: The procedure updates the HMRC payment quarterly field of the company table
    '              so that when its ticked the company PAYE HMRC payment are paid quarterlu
    ' Parameters: vintHMRCPaymentQuarterly indicate wether the client is paying PAYE/NIC quarterly
    '             :rlngRecordsAffected: Get the count of records affected
    ' Change History:
    '12/01/2006 - Created
    '***********************************************************************

    On Error GoTo ErrLabel

    Dim lobjCommand As ADODB.Command
    Dim lblnOK As Boolean
    Dim lrsADO As ADODB.Recordset
    Dim lstrSQL As String

    lobjCommand = New ADODB.Command
    lobjCommand.CommandTimeout = Me.TimeDelay

    With lobjCommand
      .ActiveConnection = mcnnTorteTec
      .CommandType = CommandTypeEnum.adCmdText
      ' The flag value goes in as the integer's text without quotes, so any integer, not only 0 or
      ' 1, is sent as given.
      lstrSQL = "UPDATE tblCompany SET tblCompany.blnHMRCPaymentQuarterly = " & CStr(vintHMRCPaymentQuarterly) & "  WHERE tblCompany.lngFKSection = " & vlngFKSection & " and tblCompany.blnClosed = 0 "
      .CommandText = lstrSQL
    End With

    lrsADO = New ADODB.Recordset
    lblnOK = mobjTalmevikDA.TalmevikExecuteCommand(lobjCommand, rlngRecordsAffected, "")

    lobjCommand = Nothing
    lrsADO = Nothing

    'Indicate whether the update was successful or not
    If rlngRecordsAffected = 0 Then
      lblnOK = False
    End If

    TorteTecUpdateCompanyHMRCPaymentQuarterly = lblnOK
Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecUpdateCompanyHMRCPaymentQuarterly"
      End If
      'Raise the error
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function
  ''' <summary>
  ''' Sets blnSalaryExchange on every employee pension-fund row linked to the given pension fund,
  ''' not on a single employee record. The affected count tells how many employees were changed.
  ''' </summary>
  Public Function TorteTecUpdateEmpPenFundSalaryExchange( _
                                                     ByVal vlngPKPensionFund As Integer, _
                                                     ByVal vblnSalaryExchange As Boolean, ByRef rlngRecordsAffected As Integer) As Boolean

    '**********************************************************************
    ' Description:  update the employee pension salary exchange field
    ' Parameters:
    '   vlngPKPensionFund-  pension fund record id
    '   vblnSalaryExchange -true or false
    '    rlngRecordsAffected-used to get the count of records affected
    ' Change History:
    '30/12/2005 - Created
    '***********************************************************************
    On Error GoTo ErrLabel

    Dim lobjCommand As ADODB.Command
    Dim lblnOK As Boolean
    Dim lrsADO As ADODB.Recordset
    Dim lstrSQL As String

    lobjCommand = New ADODB.Command
    lobjCommand.CommandTimeout = Me.TimeDelay

    With lobjCommand
      .ActiveConnection = mcnnTorteTec
      .CommandType = CommandTypeEnum.adCmdText

      ' CStr of a Boolean gives True or False, which is sent as a quoted text literal. The
      ' database must convert that text into the column's type.
      lstrSQL = "UPDATE tblEmployeePensionFund " &
                "SET tblEmployeePensionFund.blnSalaryExchange = '" & CStr(vblnSalaryExchange) & "' " &
                "WHERE tblEmployeePensionFund.lngFKPensionFund = " & vlngPKPensionFund
      .CommandText = lstrSQL
    End With

    lrsADO = New ADODB.Recordset
    lblnOK = mobjTalmevikDA.TalmevikExecuteCommand(lobjCommand, rlngRecordsAffected, "")

    lobjCommand = Nothing
    lrsADO = Nothing

    'Indicate whether the update was successful or not
    If rlngRecordsAffected = 0 Then
      lblnOK = False
    End If

    TorteTecUpdateEmpPenFundSalaryExchange = lblnOK
Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecUpdateEmpPenFundSalaryExchange"
      End If
      'Raise the error
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function
  ''' <summary>
  ''' Writes the text vstrOption into strNormalHoursWorked for the company's employees. It uses the
  ''' same optional division, location and department filters as TorteTecUpdateIrregularPayment, and
  ''' gives False when no employee matches.
  ''' </summary>
  Public Function TorteTecUpdateNormalHoursWorked(ByVal vstrOption As String, ByVal vlngCompanyPK As Integer, ByVal vlngFKDepartment As Integer, ByVal vlngFKDivision As Integer, ByVal vlngFKLocation As Integer, ByRef rlngRecordsAffected As Integer) As Boolean

    '**********************************************************************
    ' Description:  to set employee normal hours worked
    ' Parameters:  vlngFKDepartment,vlngFKDivision,vlngFKLocation: FK fields in tblEmployee
    '         vlngCompanyPK: company code
    '         rlngRecordsAffected: count of records affected
    ' Change History:
    '06/02/2008 - Created
    '***********************************************************************
    On Error GoTo ErrLabel

    Dim lobjCommand As ADODB.Command
    Dim lblnOK As Boolean
    Dim lrsADO As ADODB.Recordset
    Dim lstrSQL As String

    lobjCommand = New ADODB.Command
    lobjCommand.CommandTimeout = Me.TimeDelay

    With lobjCommand
      .ActiveConnection = mcnnTorteTec
      .CommandType = CommandTypeEnum.adCmdText

      ' Doubling single quotes keeps an option such as a'b inside one literal, sent as 'a''b'.
      lstrSQL = "UPDATE tblEmployee " &
                "SET tblEmployee.strNormalHoursWorked = '" & Replace(vstrOption, "'", "''") & "' " &
                "WHERE tblEmployee.lngFKCompany = " & vlngCompanyPK

      ' A key of zero or less means no filter on that column. The filters are combined with AND,
      ' as in TorteTecUpdateIrregularPayment.
      If vlngFKDivision > 0 Then
        lstrSQL = lstrSQL & " and  tblEmployee.lngFKDivision = " & vlngFKDivision
      End If
      If vlngFKLocation > 0 Then
        lstrSQL = lstrSQL & " and  tblEmployee.lngFKLocation = " & vlngFKLocation
      End If
      If vlngFKDepartment > 0 Then
        lstrSQL = lstrSQL & " and tblEmployee.lngFKDepartment = " & vlngFKDepartment
      End If

      .CommandText = lstrSQL
    End With

    lrsADO = New ADODB.Recordset
    lblnOK = mobjTalmevikDA.TalmevikExecuteCommand(lobjCommand, rlngRecordsAffected, "")

    lobjCommand = Nothing
    lrsADO = Nothing

    'Indicate whether the update was successful or not
    If rlngRecordsAffected = 0 Then
      lblnOK = False
    End If

    TorteTecUpdateNormalHoursWorked = lblnOK

Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecUpdateNormalHoursWorked"
      End If
      'Raise the error
      .Raise(Err.Number, .Source, Err.Description)
    End With


  End Function
        ''' <summary>
        ''' Returns through rcolSections the sections that no company refers to. The left join keeps
        ''' every section and leaves tblCompany.lngFKSection null where no company matches. For
        ''' example, with sections 1, 2 and 3 and companies pointing at 1 and 3, only section 2 is
        ''' returned.
        ''' </summary>
        Public Function TorteTecSelectUnusuedSections(ByRef rcolSections As clsSections) As Boolean
          '**********************************************************************
          ' Description: Select UnusuedSections
          ' Parameters:
          ' Change  History:
          '05/12/2000 - Created
          ' Change History:
          ' 20/05/2009 - Create function to select all sections which don't have any compnay connected to it
          '***********************************************************************
          On Error GoTo ErrLabel

          Dim rsSections As ADODB.Recordset
          Dim lblnOK As Boolean
          Dim lstrSQL As String
          Dim lcmdNewSection As Command

          lcmdNewSection = New Command
          lcmdNewSection.CommandTimeout = Me.TimeDelay
          With lcmdNewSection

            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            lstrSQL = "SELECT tblSection.lngPKSection, tblSection.strSection " & _
                      "FROM tblSection LEFT JOIN tblCompany ON tblSection.lngPKSection = tblCompany.lngFKSection " & _
                      "WHERE (tblCompany.lngFKSection) Is Null"
            .CommandText = lstrSQL
          End With
          rsSections = New Recordset
          ' The list is only read and copied, so a read-only lock is enough.
          rsSections.LockType = LockTypeEnum.adLockReadOnly
          lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdNewSection, rsSections, 1)

          If lblnOK = True Then
            ' The collection is filled only if the read succeeded, and the method's result then
            ' becomes the result of the copy.
            lblnOK = CopyRstToCollForSection(rsSections, rcolSections)
          End If

          lcmdNewSection = Nothing
          rsSections = Nothing
          TorteTecSelectUnusuedSections = lblnOK

Exit Function

ErrLabel:
          With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
              .Source = "clsQTACBL.TorteTecSelectUnusuedSections"
            End If
            'Raise the error
            .Raise(Err.Number, .Source, Err.Description)
          End With


        End Function

        ''' <summary>
        ''' Runs the stored procedure qrySelectPollingCompanies and fills rcolCompanyCollection with
        ''' one text entry per company in the form label,key. When vblnClientCode is True the label
        ''' is the client number, falling back to the company name when the number is empty;
        ''' otherwise it is always the company name.
        ''' </summary>
        Public Function TorteTecSelectPollingCompanies(ByRef rcolCompanyCollection As Collection, ByVal vblnClientCode As Boolean) As Boolean
          '**********************************************************************
          ' Description: selects the companies to be polled
          ' Parameters:
          ' Change  History:
          '****************************************
          On Error GoTo ErrLabel

          Dim lobjCommand As ADODB.Command
          Dim lblnOK As Boolean
          Dim lobjRecordset As New ADODB.Recordset
          Dim strCompanyCodeName As String

          ' A forward-only, read-only cursor is enough because the rows are read once, in order,
          ' from first to last.
          With lobjRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
          End With

          lobjCommand = New ADODB.Command
          lobjCommand.CommandTimeout = Me.TimeDelay
          With lobjCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectPollingCompanies"
            .CommandType = CommandTypeEnum.adCmdStoredProc
          End With

          lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCommand, lobjRecordset, 1)

          If lblnOK Then
            ' A new collection replaces the caller's only when the read succeeded. If the read
            ' fails, the reference passed in is left as it was.
            rcolCompanyCollection = New Collection
            With lobjRecordset
              ' An empty result still leaves the caller holding the new empty collection, but the
              ' method returns False.
              If (.BOF And .EOF) = False Then
                Call .MoveFirst()

                Do While .EOF = False
                  If vblnClientCode Then
                    ' Convert.ToString turns a null client number into an empty string, so the
                    ' length test also catches nulls and the code falls back to the name.
                    strCompanyCodeName = Convert.ToString(lobjRecordset.Fields("strClientNumber").Value)
                    If Len(strCompanyCodeName) = 0 Then
                      strCompanyCodeName = lobjRecordset.Fields("strCompanyName").Value
                    End If
                  Else
                    strCompanyCodeName = lobjRecordset.Fields("strCompanyName").Value
                  End If
                  ' Commas are removed from the label so that the one comma added next is the only
                  ' separator: A, B Ltd with key 42 becomes A B Ltd,42. Callers can then split
                  ' each entry at its comma into label and key.
                  strCompanyCodeName = Replace(strCompanyCodeName, ",", "")
                  rcolCompanyCollection.Add(strCompanyCodeName & "," & lobjRecordset.Fields("lngPKCompany").Value)

                  Call .MoveNext()
                Loop
                ' Reaching this point means at least one company was added, so the method reports
                ' success.
                lblnOK = True

              Else
                lblnOK = False
              End If
            End With
          End If

          lobjCommand = Nothing
          lobjRecordset = Nothing

          TorteTecSelectPollingCompanies = lblnOK

Exit Function

ErrLabel:
          With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
              .Source = "clsQTACBL.TorteTecSelectPollingCompanies"
            End If
            'Raise the error
            .Raise(Err.Number, .Source, Err.Description)
          End With


        End Function

  End Class
