Option Strict Off
Option Explicit On

Imports ADODB

''' <summary>
''' Members of the business logic that its callers use and that no other piece holds: name,
''' address and employer reference checks, copying between entity objects, the company, pay and
''' bank account selects, and the copy and parameter routines the generic entity code names.
''' </summary>
Partial Public Class clsQTACBL

  Private Const gcTBLPay As String = "tblPay"
  Private Const gcTBLPayPK As String = "tblPay.lngPKPay"
  Private Const gcTBLPayFKEmployee As String = "tblPay.lngFKEmployee"

  ''' <summary>
  ''' The worker types a caller selects. The employee selects read the value as their
  ''' subcontractor flag, so only enmCISOnly (non-zero) restricts them to subcontractors.
  ''' </summary>
  Public Enum enmEmployeeTypeSelection
    enmPayeeAndCIS = 0
    enmCISOnly
    enmPayeeOnly
    ' Other names that callers use for the members above.
    enmAllWorkers = enmPayeeAndCIS
    enmAllEmployees = enmPayeeAndCIS
    enmEmployeeTypeAll = enmPayeeAndCIS
    EmployeeType_All = enmPayeeAndCIS
    All = enmPayeeAndCIS
    AllEmployees = enmPayeeAndCIS
    qgAllEmployees = enmPayeeAndCIS
    qgETSAll = enmPayeeAndCIS
    qgIncludePayrollAw = enmPayeeAndCIS
    atsUnderSpecifiedSection = enmPayeeAndCIS
    qgSubcontractorEmployeeSelection = enmCISOnly
  End Enum

  ''' <summary>
  ''' The database type TorteTecDatabaseType takes: 1 is the SQL Server database every program uses.
  ''' </summary>
  Public Enum eQTDatabaseType
    NORSAVEL = 1
  End Enum

  ''' <summary>
  ''' The portal row status an entity record carries (enmPortalRowStatus): 1 for a row not yet sent to
  ''' the portal, 2 once such a row has changed again.
  ''' </summary>
  Public Enum TorteTecEntityRowStatusEnum
    NewRow = 1
    NewRowChanged = 2
  End Enum

#Region "Validation"

  ''' <summary>
  ''' True when every character of the name, taken in capitals, is a space or one of
  ''' vstrValidCharacters. For example "O'Neil-Smith" passes "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-" and
  ''' "Smith2" does not.
  ''' </summary>
  Public Function ValidateName(ByVal vstrName As String, ByVal vstrValidCharacters As String) As Boolean

    Dim lngPosition As Integer
    Dim strName As String

    strName = UCase(vstrName & "")
    For lngPosition = 1 To Len(strName)
      If Mid(strName, lngPosition, 1) <> " " And InStr(1, vstrValidCharacters, Mid(strName, lngPosition, 1), CompareMethod.Binary) = 0 Then
        Return False
      End If
    Next lngPosition
    ValidateName = True

  End Function

  ''' <summary>
  ''' True when every character of the address line is one of vstrValidCharacters, which the caller
  ''' gives in both cases and with the space.
  ''' </summary>
  Public Function ValidateAddress(ByVal vstrAddress As String, ByVal vstrValidCharacters As String) As Boolean

    Dim lngPosition As Integer

    For lngPosition = 1 To Len(vstrAddress & "")
      If InStr(1, vstrValidCharacters, Mid(vstrAddress, lngPosition, 1), CompareMethod.Binary) = 0 Then
        Return False
      End If
    Next lngPosition
    ValidateAddress = True

  End Function

  ''' <summary>
  ''' The HMRC office number of the employer reference is three digits. On failure rstrErrorMessage
  ''' holds the text the callers record as the validation.
  ''' </summary>
  Public Function ValidateTaxRefOfficeNumber(ByVal vstrTaxOfficeNumber As String, ByRef rstrErrorMessage As String) As Boolean

    Dim strNumber As String = Trim(vstrTaxOfficeNumber & "")

    If strNumber Like "###" Then
      ValidateTaxRefOfficeNumber = True
    Else
      rstrErrorMessage = "HMRC Office Number must be 3 digits in length."
      ValidateTaxRefOfficeNumber = False
    End If

  End Function

  ''' <summary>
  ''' The employer PAYE reference (the part after the office number) must be given, be at most 10
  ''' characters and hold only letters and digits. On failure rstrErrorMessage says which rule failed.
  ''' </summary>
  Public Function ValidateEmpPayRef(ByVal vstrEmpPayRef As String, ByRef rstrErrorMessage As String) As Boolean

    Dim strRef As String = UCase(Trim(vstrEmpPayRef & ""))
    Dim lngPosition As Integer

    If Len(strRef) = 0 Then
      rstrErrorMessage = "Employer PAYE Ref does not exist."
      Return False
    End If
    If Len(strRef) > 10 Then
      rstrErrorMessage = "Employer PAYE Ref must be between 1 and 10 characters."
      Return False
    End If
    For lngPosition = 1 To Len(strRef)
      If Not (Mid(strRef, lngPosition, 1) Like "[A-Z0-9]") Then
        rstrErrorMessage = "Employer PAYE Ref contains invalid characters."
        Return False
      End If
    Next lngPosition
    ValidateEmpPayRef = True

  End Function

  ''' <summary>
  ''' An ECON is E3 and an SCON S2, each followed by six digits, with a check letter as its suffix.
  ''' The letter is taken from gstr_ECON_SCON_TABLE_LETTERS at the remainder, modulus 19, of the
  ''' number's own constant (37 for ECON, 51 for SCON) plus the six digits weighted 6 down to 1.
  ''' A number and suffix both left empty have nothing to check.
  ''' </summary>
  Public Function ValidateECONSCON(ByVal vstrNumber As String, ByVal vstrSuffix As String, ByVal vblnECON As Boolean) As Boolean

    Dim strNumber As String = UCase(Trim(vstrNumber & ""))
    Dim strSuffix As String = UCase(Trim(vstrSuffix & ""))
    Dim lngTotal As Integer
    Dim lngPosition As Integer

    If strNumber = "" And strSuffix = "" Then Return True

    If vblnECON Then
      If Not (strNumber Like "E3######") Then Return False
      lngTotal = glng_MODULUS_19_ECON
    Else
      If Not (strNumber Like "S2######") Then Return False
      lngTotal = glng_MODULUS_19_SCON
    End If
    If Len(strSuffix) <> 1 Then Return False

    For lngPosition = 3 To 8
      lngTotal = lngTotal + CInt(Mid(strNumber, lngPosition, 1)) * (9 - lngPosition)
    Next lngPosition
    ValidateECONSCON = (Mid(gstr_ECON_SCON_TABLE_LETTERS, (lngTotal Mod 19) + 1, 1) = strSuffix)

  End Function

  ''' <summary>
  ''' An Accounts Office Reference is three digits, the letter P, a check letter from
  ''' gstr_OFFICE_REF_TABLE_LETTERS and eight digits, as in 123PX00012345.
  ''' </summary>
  Public Function ValidateAccountOfficeRef(ByVal vstrAccountOfficeRef As String) As Boolean

    Dim strRef As String = UCase(Trim(vstrAccountOfficeRef & ""))

    If Not (strRef Like "###P?########") Then Return False
    ValidateAccountOfficeRef = (InStr(1, gstr_OFFICE_REF_TABLE_LETTERS, Mid(strRef, 5, 1)) > 0)

  End Function

#End Region

#Region "Copying entity objects"

  ''' <summary>
  ''' Copies every value the entity class cls&lt;entity&gt; stores (its read-write properties, keys
  ''' included) from vobjSource to robjTarget. Returns False when the entity names no class here.
  ''' </summary>
  Public Function CopyTableObjectValues(ByVal vstrEntityType As String, ByVal vobjSource As Object, ByRef robjTarget As Object) As Boolean

    Dim objProperties As System.Reflection.PropertyInfo() = EntityProperties(vstrEntityType)
    Dim objProperty As System.Reflection.PropertyInfo

    On Error GoTo PROC_ERR

    For Each objProperty In objProperties
      objProperty.SetValue(robjTarget, objProperty.GetValue(vobjSource, Nothing), Nothing)
    Next objProperty
    CopyTableObjectValues = (objProperties.Length > 0)
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.CopyTableObjectValues"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

  ''' <summary>
  ''' Sets the entity's values back to the "not defined" values the recordset copies use for a null
  ''' column: "" for str, 0 for dbl, -1 for lng, False for bln and 1/1/1800 for dtm. With
  ''' vblnPrefixOnly only the values whose column prefix is vstrPrefix (such as "dbl") are cleared.
  ''' </summary>
  Public Function ClearTableObjectValues(ByVal vstrEntityType As String, ByVal vblnPrefixOnly As Boolean, ByRef robjEntity As Object, Optional ByVal vstrPrefix As String = "") As Boolean

    Dim objProperties As System.Reflection.PropertyInfo() = EntityProperties(vstrEntityType)
    Dim objProperty As System.Reflection.PropertyInfo
    Dim strPrefix As String
    Dim objValue As Object

    On Error GoTo PROC_ERR

    For Each objProperty In objProperties
      Select Case Type.GetTypeCode(objProperty.PropertyType)
        Case TypeCode.String
          strPrefix = "str" : objValue = mstr_NOT_DEFINED
        Case TypeCode.Double, TypeCode.Single, TypeCode.Decimal
          strPrefix = "dbl" : objValue = mdbl_NOT_DEFINED
        Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Byte
          strPrefix = "lng" : objValue = mlng_NOT_DEFINED
        Case TypeCode.Boolean
          strPrefix = "bln" : objValue = mbln_NOT_DEFINED
        Case TypeCode.DateTime
          strPrefix = "dtm" : objValue = mdtm_NOT_DEFINED
        Case Else
          strPrefix = "" : objValue = Nothing
      End Select
      If strPrefix <> "" And (Not vblnPrefixOnly Or LCase(strPrefix) = LCase(vstrPrefix)) Then
        If objProperty.PropertyType.IsEnum Then
          objValue = [Enum].ToObject(objProperty.PropertyType, objValue)
        Else
          objValue = Convert.ChangeType(objValue, objProperty.PropertyType)
        End If
        objProperty.SetValue(robjEntity, objValue, Nothing)
      End If
    Next objProperty
    ClearTableObjectValues = (objProperties.Length > 0)
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.ClearTableObjectValues"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

  ''' <summary>
  ''' The read-write, unindexed properties of the class cls&lt;entity&gt; of this library.
  ''' </summary>
  Private Function EntityProperties(ByVal vstrEntityType As String) As System.Reflection.PropertyInfo()

    Dim objType As Type = Me.GetType().Assembly.GetType("VELRERIX.cls" & vstrEntityType, False, True)

    If objType Is Nothing Then Return New System.Reflection.PropertyInfo() {}
    Return Array.FindAll(objType.GetProperties(), Function(p) p.CanRead And p.CanWrite And p.GetIndexParameters().Length = 0)

  End Function

  ''' <summary>
  ''' Copies the tblPayNI rows into a new clsPayNIs that replaces rcol, each column into the clsPayNI
  ''' property of the same name less its type prefix. Returns False for an empty recordset.
  ''' </summary>
  Private Function CopyRstToCollForPayNI(ByRef rst As Recordset, ByRef rcol As clsPayNIs) As Boolean

    Dim objPayNIs As Object = New clsPayNIs

    CopyRstToCollForPayNI = CopyGenericRstToColl(rst, TorteTecFieldSelectionEnum.qgFieldsAll, objPayNIs)
    rcol = objPayNIs

  End Function

  ''' <summary>
  ''' Appends the year-end validation row's fields, in the order of tblEOYValidation's columns.
  ''' </summary>
  Private Function AppendEOYValidationQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjEOYValidation As clsEOYValidation) As Boolean

    On Error GoTo ErrHandler

    With rcmdTorteTec
      .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEOYValidation.FKCompany))
      .Parameters.Append(.CreateParameter("strDescription:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 255, vobjEOYValidation.Description & ""))
      .Parameters.Append(.CreateParameter("strEmployeeName:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 100, vobjEOYValidation.EmployeeName & ""))
      .Parameters.Append(.CreateParameter("strEmployeeStaffNo:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 20, vobjEOYValidation.EmployeeStaffNo & ""))
      .Parameters.Append(.CreateParameter("lngPayPeriod:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEOYValidation.PayPeriod))
    End With
    AppendEOYValidationQueryParams = True
    Exit Function

ErrHandler:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.AppendEOYValidationQueryParams"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

#End Region

#Region "Selects"

  ''' <summary>
  ''' The pay frequency (tblLUPayFrequency.strPayFrequency, such as "Monthly") that most of the
  ''' company's employees have, or "" when it has none.
  ''' </summary>
  Public Function TorteTecSelectCompanyModePayFreq(ByVal vlngPKCompany As Integer) As String

    Dim rstData As ADODB.Recordset

    On Error GoTo PROC_ERR

    TorteTecSelectCompanyModePayFreq = ""
    rstData = SelectTextRecordset("SELECT tblLUPayFrequency.strPayFrequency, COUNT(*) AS lngEmployees" & _
                                  " FROM tblEmployee INNER JOIN tblLUPayFrequency ON tblLUPayFrequency.lngPKLUPayFrequency = tblEmployee.lngFKLUPayFrequency" & _
                                  " WHERE tblEmployee.lngFKCompany = ?" & _
                                  " GROUP BY tblLUPayFrequency.strPayFrequency ORDER BY COUNT(*) DESC", vlngPKCompany)
    If Not rstData.EOF Then
      TorteTecSelectCompanyModePayFreq = rstData.Fields("strPayFrequency").Value & ""
    End If
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecSelectCompanyModePayFreq"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

  ''' <summary>
  ''' The last pay period (tblEmployee.lngLastPayWM) that most of the company's employees on the pay
  ''' frequency vstrPayFrequency have reached, or -1 when none is on it.
  ''' </summary>
  Public Function TorteTecSelectCompanyModePayPeriod(ByVal vlngPKCompany As Integer, ByVal vstrPayFrequency As String) As Integer

    Dim rstData As ADODB.Recordset

    On Error GoTo PROC_ERR

    TorteTecSelectCompanyModePayPeriod = -1
    rstData = SelectTextRecordset("SELECT tblEmployee.lngLastPayWM, COUNT(*) AS lngEmployees" & _
                                  " FROM tblEmployee INNER JOIN tblLUPayFrequency ON tblLUPayFrequency.lngPKLUPayFrequency = tblEmployee.lngFKLUPayFrequency" & _
                                  " WHERE tblEmployee.lngFKCompany = ? AND tblLUPayFrequency.strPayFrequency = ?" & _
                                  " GROUP BY tblEmployee.lngLastPayWM ORDER BY COUNT(*) DESC, tblEmployee.lngLastPayWM", vlngPKCompany, vstrPayFrequency)
    If Not rstData.EOF Then
      If Not IsDBNull(rstData.Fields("lngLastPayWM").Value) Then
        TorteTecSelectCompanyModePayPeriod = rstData.Fields("lngLastPayWM").Value
      End If
    End If
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecSelectCompanyModePayPeriod"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

  ''' <summary>
  ''' The open companies linked to the user in tblUserCompany, by name.
  ''' </summary>
  Public Function TorteTecSelectCompaniesUserCanView(ByVal vlngPKUser As Integer, ByRef rcolCompanys As clsCompanys) As Boolean

    Dim rstData As ADODB.Recordset

    On Error GoTo PROC_ERR

    rstData = SelectTextRecordset(CompaniesUserCanViewSQL(False, False), vlngPKUser)
    TorteTecSelectCompaniesUserCanView = CopyRstToCollForCompany(rstData, rcolCompanys)
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecSelectCompaniesUserCanView"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

  ''' <summary>
  ''' As TorteTecSelectCompaniesUserCanView, for the companies of one section (glng_DUMMY_INDEX for
  ''' every section).
  ''' </summary>
  Public Function TorteTecSelectCompaniesUserCanViewBySection(ByVal vlngPKUser As Integer, ByRef rcolCompanys As clsCompanys, ByVal vlngSection As Integer) As Boolean

    Dim rstData As ADODB.Recordset

    On Error GoTo PROC_ERR

    If vlngSection = glng_DUMMY_INDEX Then
      rstData = SelectTextRecordset(CompaniesUserCanViewSQL(False, False), vlngPKUser)
    Else
      rstData = SelectTextRecordset(CompaniesUserCanViewSQL(True, False), vlngPKUser, vlngSection)
    End If
    TorteTecSelectCompaniesUserCanViewBySection = CopyRstToCollForCompany(rstData, rcolCompanys)
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecSelectCompaniesUserCanViewBySection"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

  ''' <summary>
  ''' The companies of TorteTecSelectCompaniesUserCanView as a recordset; True when there is one.
  ''' </summary>
  Public Function TorteTecSelectCompaniesUserCanViewRst(ByVal vlngPKUser As Integer, ByRef rRst As ADODB.Recordset) As Boolean

    On Error GoTo PROC_ERR

    rRst = SelectTextRecordset(CompaniesUserCanViewSQL(False, False), vlngPKUser)
    TorteTecSelectCompaniesUserCanViewRst = Not (rRst.BOF And rRst.EOF)
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecSelectCompaniesUserCanViewRst"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

  ''' <summary>
  ''' The section's companies the user can view as a recordset, ordered by client number first when
  ''' vblnByClientNumber (the company combo shows the company reference).
  ''' </summary>
  Public Function TorteTecSelectCompaniesUserCanViewBySectionRst(ByVal vlngPKUser As Integer, ByRef rRst As ADODB.Recordset, ByVal vlngSection As Integer, Optional ByVal vblnByClientNumber As Boolean = False) As Boolean

    On Error GoTo PROC_ERR

    If vlngSection = glng_DUMMY_INDEX Then
      rRst = SelectTextRecordset(CompaniesUserCanViewSQL(False, vblnByClientNumber), vlngPKUser)
    Else
      rRst = SelectTextRecordset(CompaniesUserCanViewSQL(True, vblnByClientNumber), vlngPKUser, vlngSection)
    End If
    TorteTecSelectCompaniesUserCanViewBySectionRst = Not (rRst.BOF And rRst.EOF)
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecSelectCompaniesUserCanViewBySectionRst"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

  ''' <summary>
  ''' The employee's pays for the periods vlngPeriodFrom to vlngPeriodTo inclusive, oldest first.
  ''' </summary>
  Public Function TorteTecSelectPayByEmployeeForPayPeriodRange(ByVal vlngPKEmployee As Integer, ByVal vlngPeriodFrom As Integer, ByVal vlngPeriodTo As Integer, ByRef rcolPays As clsPays) As Boolean

    Dim rstData As ADODB.Recordset

    On Error GoTo PROC_ERR

    rstData = SelectTextRecordset("SELECT * FROM " & gcTBLPay & " WHERE " & gcTBLPayFKEmployee & " = ? AND tblPay.lngPayWM BETWEEN ? AND ?" & _
                                  " ORDER BY tblPay.lngPayWM, " & gcTBLPayPK, vlngPKEmployee, vlngPeriodFrom, vlngPeriodTo)
    TorteTecSelectPayByEmployeeForPayPeriodRange = CopyRstToCollForPay(rstData, rcolPays)
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecSelectPayByEmployeeForPayPeriodRange"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

  ''' <summary>
  ''' The bank accounts that the company's employees are paid into.
  ''' </summary>
  Public Function TorteTecSelectEmployeeBankAccountsForCompany(ByVal vlngPKCompany As Integer, ByRef rcolBankAccounts As clsBankAccounts) As Boolean

    Dim rstData As ADODB.Recordset

    On Error GoTo PROC_ERR

    rstData = SelectTextRecordset("SELECT tblBankAccount.* FROM tblBankAccount INNER JOIN tblEmployee ON tblEmployee.lngFKBankAccount = tblBankAccount.lngPKBankAccount" & _
                                  " WHERE tblEmployee.lngFKCompany = ?", vlngPKCompany)
    TorteTecSelectEmployeeBankAccountsForCompany = CopyRstToCollForBankAccount(rstData, rcolBankAccounts)
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecSelectEmployeeBankAccountsForCompany"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Function

  Private Function CompaniesUserCanViewSQL(ByVal vblnBySection As Boolean, ByVal vblnByClientNumber As Boolean) As String

    CompaniesUserCanViewSQL = "SELECT tblCompany.* FROM tblCompany INNER JOIN tblUserCompany ON tblCompany.lngPKCompany = tblUserCompany.lngFKCompany" & _
                              " WHERE tblUserCompany.lngFKUser = ? AND tblCompany.blnClosed = 0 AND tblCompany.strTaxRef <> 'XXXXXXXXXXXXXXX'" & _
                              IIf(vblnBySection, " AND tblCompany.lngFKSection = ?", "") & _
                              IIf(vblnByClientNumber, " ORDER BY tblCompany.strClientNumber, tblCompany.strCompanyName", " ORDER BY tblCompany.strCompanyName")

  End Function

  ''' <summary>
  ''' Runs SQL text whose ? markers take vvntValues in order, and returns the read-only recordset.
  ''' </summary>
  Private Function SelectTextRecordset(ByVal vstrSQL As String, ByVal ParamArray vvntValues() As Object) As ADODB.Recordset

    Dim cmdData As New ADODB.Command
    Dim rstData As New ADODB.Recordset
    Dim vntValue As Object

    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      .CommandType = CommandTypeEnum.adCmdText
      .CommandText = vstrSQL
      For Each vntValue In vvntValues
        If TypeOf vntValue Is String Then
          .Parameters.Append(.CreateParameter("", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(Len(vntValue), 1), vntValue))
        Else
          .Parameters.Append(.CreateParameter("", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vntValue))
        End If
      Next vntValue
    End With
    rstData.CursorLocation = CursorLocationProperty
    rstData.LockType = LockTypeEnum.adLockReadOnly
    mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstData, 1)
    SelectTextRecordset = rstData

  End Function

#End Region

End Class
