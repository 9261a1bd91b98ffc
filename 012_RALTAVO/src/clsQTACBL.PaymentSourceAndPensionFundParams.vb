' Builds ADO input parameters for payment source and pension fund records, and copies a payment
' source recordset into a new clsPaymentSources collection, as part of clsQTACBL. The two Append
' functions read each property of the passed object, first writing an empty string into any string
' property that is Nothing, and append one typed input parameter per property to a Command the
' caller has already created and will execute afterwards. CopyRstToCollForPaymentSource walks the
' recordset from its first row and returns the filled collection through its ByRef argument,
' mapping database nulls to -1 or an empty string. All three hand errors back to the caller by
' re-raising them, relabelling the source with their own name when it was the application's own.
Imports TALMEVIK1617DAEOY
Imports VB = Microsoft.VisualBasic

Partial Public Class clsQTACBL

  ''' <summary>
  ''' Appends five input parameters describing one payment source to the caller's command and
  ''' returns True. On any failure the handler re-raises the error, so the function never returns
  ''' False; callers see either True or an exception.
  ''' </summary>
  Private Function AppendPaymentSourceQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                       vobjPaymentSource As clsPaymentSource) As Boolean
    'DESCRIPTION:
    'To add the parameters to the relevant query

    'ARGUMENTS:
    'rcmdTorteTec            Command object being used to query the database
    'vobjPaymentSource    PaymentSource object being added or updated

    'RETURNS:             TRUE or FALSE

    On Error GoTo AppendPaymentSourceQueryParams_Error

    ' Parameters are appended one after another, so their position in the command's Parameters
    ' collection follows the order below. Any command text that binds them by position relies on
    ' that order, so a new parameter must be inserted at the matching place.
    With rcmdTorteTec

      ' The empty string is written back into the object's property before it is read, so after
      ' this call the object holds "" where it held Nothing.
      If (vobjPaymentSource.PaymentSource Is Nothing) Then
        vobjPaymentSource.PaymentSource = ""   ' Is Nothing causes Server Error in 'AppendPaymentSourceQueryParams'
      End If
        ' For adVarChar parameters the size argument is the declared length, here 40 characters.
        ' The same length must be kept if the column or the command text changes.
        .Parameters.Append(.CreateParameter("strPaymentSource:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        40, _
        vobjPaymentSource.PaymentSource))

      ' Numeric, boolean and date parameters are given a size of 0 because their length comes from
      ' the data type.
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPaymentSource.FKCompany))

      ' Same Nothing-to-empty-string replacement as above, applied before the 50-character
      ' reference parameter is built.
      If (vobjPaymentSource.NESTPaymentSourceReference Is Nothing) Then
        vobjPaymentSource.NESTPaymentSourceReference = ""   ' Is Nothing causes Server Error in 'AppendPaymentSourceQueryParams'
      End If
        .Parameters.Append(.CreateParameter("strNESTPaymentSourceReference:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        50, _
        vobjPaymentSource.NESTPaymentSourceReference))

      ' lngWPKPortalPaymentSource and lngWFKCompany are passed through unchanged; a value of -1
      ' read back by CopyRstToCollForPaymentSource for a null column is sent as -1, not as a
      ' database null.
      .Parameters.Append(.CreateParameter("lngWPKPortalPaymentSource:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPaymentSource.WPKPortalPaymentSource))

      .Parameters.Append(.CreateParameter("lngWFKCompany:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPaymentSource.WFKCompany))

    End With

    ' Reached only if every append succeeded.
    AppendPaymentSourceQueryParams = True

    Exit Function

' Errors carrying the assembly name as their source are relabelled with this function's name so
' the caller can tell where they arose. Errors from elsewhere keep their own source. Both kinds
' are then raised again with the original number and description.
AppendPaymentSourceQueryParams_Error:

    With Err
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "clsQTACBL.AppendPaymentSourceQueryParams"
      End If

      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Copies every row of the recordset into a freshly created collection and passes it back through
  ''' rcol. Returns True when at least one row was read and False for an empty recordset. In both
  ''' cases rcol is replaced by the new collection, which is empty in the False case.
  ''' </summary>
  Private Function CopyRstToCollForPaymentSource(ByRef rst As ADODB.Recordset, _
                      ByRef rcol As clsPaymentSources) As Boolean
    'DESCRIPTION:
    'To move the data from the recordset to the collection

    'ARGUMENTS:
    'rst      Recordset holding the data to be used to set properties for collection
    'rcol     Collection receiving values from recordset

    'RETURNS:     TRUE or FALSE

    Dim col As clsPaymentSources
    ' Holds whichever item col.Add returned for the row currently being filled.
    Dim obj As clsPaymentSource

    ' The handler below treats error 3265 differently from all other errors.
    On Error GoTo CopyRstToCollForPaymentSource_Error

    'create empty collection
    col = New clsPaymentSources
    ' This instance is replaced by the first col.Add call, so each row fills an item created by
    ' the collection.
    obj = New clsPaymentSource

    With rst

      ' BOF on a freshly opened recordset means there are no rows. MoveFirst then makes sure
      ' copying starts at row one even if the caller left the cursor elsewhere.
      If Not .BOF Then
        'there are records
        'copy property values to new collection
        .MoveFirst()
        ' Each pass adds one item and copies six columns into it. For example, a row with
        ' lngPKPaymentSource 12, strPaymentSource "Bank" and a null lngFKCompany gives an item
        ' with PKPaymentSource 12, PaymentSource "Bank" and FKCompany -1.
        While Not .EOF
          'add to collection and set properties from recordset values
          obj = col.Add("")
          ' Numeric columns use -1 for a database null, so callers can test for -1 instead of
          ' DBNull. The same rule is used for lngFKCompany, lngWPKPortalPaymentSource and
          ' lngWFKCompany below.
          If IsDBNull(.Fields("lngPKPaymentSource").Value) Then
            obj.PKPaymentSource = -1
          Else
            obj.PKPaymentSource = .Fields("lngPKPaymentSource").Value
          End If

          ' String columns map a database null to "", matching what the Append functions send in
          ' place of Nothing.
          If IsDBNull(.Fields("strPaymentSource").Value) Then
            obj.PaymentSource = ""
          Else
            obj.PaymentSource = .Fields("strPaymentSource").Value
          End If

          If IsDBNull(.Fields("lngFKCompany").Value) Then
            obj.FKCompany = -1
          Else
            obj.FKCompany = .Fields("lngFKCompany").Value
          End If

          If IsDBNull(.Fields("strNESTPaymentSourceReference").Value) Then
            obj.NESTPaymentSourceReference = ""
          Else
            obj.NESTPaymentSourceReference = .Fields("strNESTPaymentSourceReference").Value
          End If

          If IsDBNull(.Fields("lngWPKPortalPaymentSource").Value) Then
            obj.WPKPortalPaymentSource = -1
          Else
            obj.WPKPortalPaymentSource = .Fields("lngWPKPortalPaymentSource").Value
          End If

          If IsDBNull(.Fields("lngWFKCompany").Value) Then
            obj.WFKCompany = -1
          Else
            obj.WFKCompany = .Fields("lngWFKCompany").Value
          End If

          ' Without this step the loop would never reach EOF.
          .MoveNext()

        End While

        ' The local reference to the last item is dropped. The item itself stays in col.
        obj = Nothing
        ' True means at least one row was copied.
        CopyRstToCollForPaymentSource = True

      Else
        'no records returned
        CopyRstToCollForPaymentSource = False
      End If
    End With

    ' Runs for both the filled and the empty case, so the caller's collection is always replaced
    ' when no error escapes.
    rcol = col

' Releases the local references. rcol still holds the collection that was handed back.
TidyUpAndExit:
    obj = Nothing
    col = Nothing

    Exit Function

CopyRstToCollForPaymentSource_Error:

    With Err
      ' For error 3265 the handler resumes at the statement after the one that failed. The current
      ' item keeps whatever that step would otherwise have set, and copying carries on with the
      ' rest of the row and the following rows.
      If Err.Number = 3265 Then
        Resume Next
      End If

      ' The comparison here is case-insensitive and against the application title, whereas the
      ' Append functions compare against the assembly name exactly.
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.CopyRstToCollForPaymentSource"
      End If

      ' Re-raising leaves rcol unchanged when the failure happens before the collection is handed
      ' back.
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Appends one input parameter for each pension fund property sent to the database, 60 in all,
  ''' and returns True. Like AppendPaymentSourceQueryParams, it re-raises on failure rather than
  ''' returning False.
  ''' </summary>
  Private Function AppendPensionFundQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                       vobjPensionFund As clsPensionFund) As Boolean
    'DESCRIPTION:
    'To add the parameters to the relevant query

    'ARGUMENTS:
    'rcmdTorteTec          Command object being used to query the database
    'vobjPensionFund    PensionFund object being added or updated

    'RETURNS:           TRUE or FALSE

    On Error GoTo AppendPensionFundQueryParams_Error

    ' Every command text that uses this list must expect the parameters in exactly this sequence.
    ' A field added to clsPensionFund needs a matching append at the agreed position here.
    With rcmdTorteTec

      ' Foreign-key values are appended as they stand; no check is made that they refer to
      ' existing rows.
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.FKCompany))

      .Parameters.Append(.CreateParameter("lngFKGeneralLedger:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.FKGeneralLedger))

      ' Each string property below gets the same treatment: Nothing becomes "" on the object
      ' itself, and then the value is appended as an adVarChar of fixed declared length.
      If (vobjPensionFund.PensionFundName Is Nothing) Then
        vobjPensionFund.PensionFundName = ""   ' Is Nothing causes Server Error in 'AppendPensionFundQueryParams'
      End If
        .Parameters.Append(.CreateParameter("strPensionFundName:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        40, _
        vobjPensionFund.PensionFundName))

      If (vobjPensionFund.SchemeRef Is Nothing) Then
        vobjPensionFund.SchemeRef = ""   ' Is Nothing causes Server Error in 'AppendPensionFundQueryParams'
      End If
        .Parameters.Append(.CreateParameter("strSchemeRef:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        25, _
        vobjPensionFund.SchemeRef))

      If (vobjPensionFund.SCONCOMP Is Nothing) Then
        vobjPensionFund.SCONCOMP = ""   ' Is Nothing causes Server Error in 'AppendPensionFundQueryParams'
      End If
        ' The two related code fields are declared 7 characters long, and each suffix parameter
        ' below is declared 1 character long.
        .Parameters.Append(.CreateParameter("strSCONCOMP:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        7, _
        vobjPensionFund.SCONCOMP))

      If (vobjPensionFund.SCONCOMPSuffix Is Nothing) Then
        vobjPensionFund.SCONCOMPSuffix = ""   ' Is Nothing causes Server Error in 'AppendPensionFundQueryParams'
      End If
        .Parameters.Append(.CreateParameter("strSCONCOMPSuffix:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        1, _
        vobjPensionFund.SCONCOMPSuffix))

      ' The scheme type values are appended as adInteger, so the enumeration values are sent as
      ' plain integers.
      .Parameters.Append(.CreateParameter("lngSCONCOMPSchemeType:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.SCONCOMPSchemeType))

      If (vobjPensionFund.SCONCOSR Is Nothing) Then
        vobjPensionFund.SCONCOSR = ""   ' Is Nothing causes Server Error in 'AppendPensionFundQueryParams'
      End If
        .Parameters.Append(.CreateParameter("strSCONCOSR:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        7, _
        vobjPensionFund.SCONCOSR))

      If (vobjPensionFund.SCONCOSRSuffix Is Nothing) Then
        vobjPensionFund.SCONCOSRSuffix = ""   ' Is Nothing causes Server Error in 'AppendPensionFundQueryParams'
      End If
        .Parameters.Append(.CreateParameter("strSCONCOSRSuffix:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        1, _
        vobjPensionFund.SCONCOSRSuffix))

      .Parameters.Append(.CreateParameter("lngSCONCOSRSchemeType:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.SCONCOSRSchemeType))

      ' Boolean properties are appended as adBoolean with size 0. No conversion is done here, so
      ' the property's own True or False is sent.
      .Parameters.Append(.CreateParameter("blnIRAPP:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.IRAPP))

      .Parameters.Append(.CreateParameter("lngECONSCONSelection:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.ECONSCONSelection))

      .Parameters.Append(.CreateParameter("blnGrossLessBasicRateTax:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.GrossLessBasicRateTax))

      .Parameters.Append(.CreateParameter("blnHoliday:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.Holiday))

      ' Date properties are appended as adDate as they stand. An unset VB Date is sent as that
      ' default value, not as a database null.
      .Parameters.Append(.CreateParameter("dtmLockedDate:", _
        ADODB.DataTypeEnum.adDate, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.LockedDate))

      If (vobjPensionFund.LockedBy Is Nothing) Then
        vobjPensionFund.LockedBy = ""   ' Is Nothing causes Server Error in 'AppendPensionFundQueryParams'
      End If
        .Parameters.Append(.CreateParameter("strLockedBy:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        15, _
        vobjPensionFund.LockedBy))

      .Parameters.Append(.CreateParameter("dtmCreationDate:", _
        ADODB.DataTypeEnum.adDate, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.CreationDate))

      .Parameters.Append(.CreateParameter("dtmModificationDate:", _
        ADODB.DataTypeEnum.adDate, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.ModificationDate))

      .Parameters.Append(.CreateParameter("blnEeGrossLessBasicRateTax:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.EeGrossLessBasicRateTax))

      .Parameters.Append(.CreateParameter("blnErGrossLessBasicRateTax:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.ErGrossLessBasicRateTax))

      .Parameters.Append(.CreateParameter("blnEeCalcBetweenLELandUAP:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.EeCalcBetweenLELandUAP))

      .Parameters.Append(.CreateParameter("blnErCalcBetweenLELandUAP:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.ErCalcBetweenLELandUAP))

      .Parameters.Append(.CreateParameter("blnEeCalcBetweenLELandUEL:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.EeCalcBetweenLELandUEL))

      .Parameters.Append(.CreateParameter("blnErCalcBetweenLELandUEL:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.ErCalcBetweenLELandUEL))

      .Parameters.Append(.CreateParameter("blnErPaysEeNIRebate:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.ErPaysEeNIRebate))

      ' Percentages and money-like amounts are appended as adDouble, so they keep full
      ' floating-point precision on the way to the database.
      .Parameters.Append(.CreateParameter("dblEePercentage:", _
        ADODB.DataTypeEnum.adDouble, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.EePercentage))

      .Parameters.Append(.CreateParameter("dblErPercentage:", _
        ADODB.DataTypeEnum.adDouble, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.ErPercentage))

      .Parameters.Append(.CreateParameter("blnEeAboveUEL:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.EeAboveUEL))

      .Parameters.Append(.CreateParameter("blnErAboveUEL:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.ErAboveUEL))

      .Parameters.Append(.CreateParameter("blnQualifyingScheme:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.QualifyingScheme))

      .Parameters.Append(.CreateParameter("dblMaximumContribution:", _
        ADODB.DataTypeEnum.adDouble, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.MaximumContribution))

      .Parameters.Append(.CreateParameter("blnNetPayArrangement:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.NetPayArrangement))

      .Parameters.Append(.CreateParameter("blnMaxContribution:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.MaxContribution))

      .Parameters.Append(.CreateParameter("blnEmployeeCalcBetweenAELowerAndUpper:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.EmployeeCalcBetweenAELowerAndUpper))

      .Parameters.Append(.CreateParameter("blnErCalcBetweenAELowerAndUpper:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.ErCalcBetweenAELowerAndUpper))

      .Parameters.Append(.CreateParameter("dblMinEEContribution:", _
        ADODB.DataTypeEnum.adDouble, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.MinEEContribution))

      .Parameters.Append(.CreateParameter("dblMinTotalContribution:", _
        ADODB.DataTypeEnum.adDouble, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.MinTotalContribution))

      .Parameters.Append(.CreateParameter("lngFKBeneficiary:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.FKBeneficiary))

      .Parameters.Append(.CreateParameter("blnDefaultAEPension:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.DefaultAEPension))

      .Parameters.Append(.CreateParameter("lngAEPensionType:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.AEPensionType))

      .Parameters.Append(.CreateParameter("blnSelfCertified:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.SelfCertified))

      .Parameters.Append(.CreateParameter("blnSalaryExchange:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.SalaryExchange))

      .Parameters.Append(.CreateParameter("dblErNICReinvestment:", _
        ADODB.DataTypeEnum.adDouble, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.ErNICReinvestment))

      ' The three NOW code fields are each declared 10 characters long.
      If (vobjPensionFund.NOWPayCode Is Nothing) Then
        vobjPensionFund.NOWPayCode = ""   ' Is Nothing causes Server Error in 'AppendPensionFundQueryParams'
      End If
        .Parameters.Append(.CreateParameter("strNOWPayCode:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        10, _
        vobjPensionFund.NOWPayCode))

      If (vobjPensionFund.NOWERCode Is Nothing) Then
        vobjPensionFund.NOWERCode = ""   ' Is Nothing causes Server Error in 'AppendPensionFundQueryParams'
      End If
        .Parameters.Append(.CreateParameter("strNOWERCode:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        10, _
        vobjPensionFund.NOWERCode))

      If (vobjPensionFund.NOWSchemeCode Is Nothing) Then
        vobjPensionFund.NOWSchemeCode = ""   ' Is Nothing causes Server Error in 'AppendPensionFundQueryParams'
      End If
        .Parameters.Append(.CreateParameter("strNOWSchemeCode:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        10, _
        vobjPensionFund.NOWSchemeCode))

      .Parameters.Append(.CreateParameter("blnPapdisFormat:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.PapdisFormat))

      .Parameters.Append(.CreateParameter("lngFKAEGroup:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.FKAEGroup))

      ' FKPaymentSource is the value that ties a pension fund to a payment source row like those
      ' built by the methods above.
      .Parameters.Append(.CreateParameter("lngFKPaymentSource:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.FKPaymentSource))

      .Parameters.Append(.CreateParameter("blnUseQEDefinitionForPensionablePay:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.UseQEDefinitionForPensionablePay))

      .Parameters.Append(.CreateParameter("lngWPKPensionFund:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.WPKPensionFund))

      ' Integer parameters whose names start with enm carry enumeration values as plain integers.
      .Parameters.Append(.CreateParameter("lngenmPortalRowStatus:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.enmPortalRowStatus))

      .Parameters.Append(.CreateParameter("dtmSchemeSetupSubmissionSent:", _
        ADODB.DataTypeEnum.adDate, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.SchemeSetupSubmissionSent))

      .Parameters.Append(.CreateParameter("lngAcknowledgementId:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.AcknowledgementId))

      .Parameters.Append(.CreateParameter("blnPensionSyncScopeSubmitted:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.PensionSyncScopeSubmitted))

      .Parameters.Append(.CreateParameter("blnUsePensionProviderAPI:", _
        ADODB.DataTypeEnum.adBoolean, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.UsePensionProviderAPI))

      .Parameters.Append(.CreateParameter("lngFKSchemeSetupSubmissionID:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.FKSchemeSetupSubmissionID))

      .Parameters.Append(.CreateParameter("lngenmPensionSchemeStatus:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.enmPensionSchemeStatus))

      ' The registry number is declared 10 characters long, the same as the NOW code fields.
      If (vobjPensionFund.PensionSchemeRegistryNumber Is Nothing) Then
        vobjPensionFund.PensionSchemeRegistryNumber = ""   ' Is Nothing causes Server Error in 'AppendPensionFundQueryParams'
      End If
        .Parameters.Append(.CreateParameter("strPensionSchemeRegistryNumber:", _
        ADODB.DataTypeEnum.adVarChar, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        10, _
        vobjPensionFund.PensionSchemeRegistryNumber))

      .Parameters.Append(.CreateParameter("lngenmEmployeeReferenceTypeForComms:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.enmEmployeeReferenceTypeForComms))

      ' This is the final parameter, so any command text built for this list must take
      ' lngWFKCompany in its last position.
      .Parameters.Append(.CreateParameter("lngWFKCompany:", _
        ADODB.DataTypeEnum.adInteger, _
        ADODB.ParameterDirectionEnum.adParamInput, _
        0, _
        vobjPensionFund.WFKCompany))

    End With

    ' Reached only after all 60 appends have succeeded.
    AppendPensionFundQueryParams = True

    Exit Function

AppendPensionFundQueryParams_Error:

    With Err
      ' Only errors whose source is the assembly name are relabelled with this function's name.
      ' Errors from elsewhere keep their source, and both are raised to the caller unchanged in
      ' number and description.
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "clsQTACBL.AppendPensionFundQueryParams"
      End If

      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

End Class
