Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Imports System.Math
Partial Public Class clsQTACBL

#Region "clsDepartment:"

   '01234567890123456789012345678901234567890123456789012345678901234567890123456789
   '        10        20        30        40        50        60        70        80

   Private Function AppendDepartmentQueryParams( _
         ByRef rcmdTorteTec As ADODB.Command, _
         ByVal vobjDepartment As clsDepartment _
         ) As Boolean

      '************************************************************************************************
      'Description:
      'Takes an instantiated but UNTOUCHED command object (the first part of the select statement is
      'built and then the parameter objects are created and appended to the command objects Parameters
      'collection) and appends all of the fields from the passed class module as parameters to the command object.
      'Parameters:
      '   ByRef rcmdTorteTec               The command object to append the Parameter objects to
      '   ByVal vobjDepartment          The class module to use as a source of data (by field name)
      '                                 to create the parameter objects from.
      '************************************************************************************************

      'with all of these classes the ONLY field that is allowed to be set to NULL is the primary key
      'all other parameters must be instantiated to at least a blank value.

      '      UPDATE
      'tblDepartment
      'SET
      'lngFKCompany  =  ?
      'blnModifiable  =  ?
      'strDepartmentName  =  ?
      'strShortCode  =  ?
      'strDepartmentGlCode  =  ?

      On Error GoTo AppendDepartmentQueryParamsErr

      ' Parameters bind to the "?" markers by position, not by the names given here, so they are
      ' appended in exactly the order of the SET list above. The command must hold no parameters
      ' yet, because these are added after any that already exist and every value would move to
      ' the wrong column.
      With rcmdTorteTec

         ' Fixed-size types (adInteger, adBoolean, adDouble, adDate) take their length from the
         ' type, so Size is passed as 0 for them.
         .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, 0, vobjDepartment.FKCompany))
         .Parameters.Append(.CreateParameter("blnModifiable:", adBoolean, adParamInput, 0, vobjDepartment.Modifiable))
         ' Only the text fields are checked for Nothing. A missing value is stored as empty text
         ' rather than NULL, which keeps NULL for the primary key alone as the rule above
         ' requires. The property itself is set to "", so it reads as "" after this call.
         If vobjDepartment.DepartmentName Is Nothing Then vobjDepartment.DepartmentName = ""
         ' Size 40 is the declared maximum length of this text parameter. The other text
         ' parameters declare 10 and 20.
         .Parameters.Append(.CreateParameter("strDepartmentName:", adVarChar, adParamInput, 40, vobjDepartment.DepartmentName))
         If vobjDepartment.ShortCode Is Nothing Then vobjDepartment.ShortCode = ""
         .Parameters.Append(.CreateParameter("strShortCode:", adVarChar, adParamInput, 10, vobjDepartment.ShortCode))
         If vobjDepartment.DepartmentGLCode Is Nothing Then vobjDepartment.DepartmentGLCode = ""
         .Parameters.Append(.CreateParameter("strDepartmentGlCode:", adVarChar, adParamInput, 20, vobjDepartment.DepartmentGLCode))

      End With

      ' The function only ever returns True. Any failure leaves through the handler below as a
      ' raised error, so callers cannot rely on a False result.
      AppendDepartmentQueryParams = True
      Exit Function
AppendDepartmentQueryParamsErr:
      With Err
         ' An error whose Source equals the application title names only the program, so it is
         ' relabelled with this routine's name. The comparison ignores case. Errors raised by ADO
         ' or other components keep their own source.
         If UCase(.Source) = UCase(My.Application.Info.Title) Then
            .Source = "clsQTACBL.AppendDepartmentQueryParams"
         End If
         ' Re-raise with the original number and description so the caller's handler sees the same
         ' error, now with a precise source.
         .Raise(.Number, .Source, .Description)
      End With
   End Function

#End Region

#Region "clsDefaultUserManagement:"

   '01234567890123456789012345678901234567890123456789012345678901234567890123456789
   '        10        20        30        40        50        60        70        80

   Private Function AppendDefaultUserManagementQueryParams( _
         ByRef rcmdTorteTec As ADODB.Command, _
         ByVal vobjDefaultUserManagement As clsDefaultUserManagement _
         ) As Boolean

      '************************************************************************************************
      'Description:
      'Takes an instantiated but UNTOUCHED command object (the first part of the select statement is
      'built and then the parameter objects are created and appended to the command objects Parameters
      'collection) and appends all of the fields from the passed class module as parameters to the command object.
      'Parameters:
      '   ByRef rcmdTorteTec               The command object to append the Parameter objects to
      '   ByVal vobjDefaultUserManagement          The class module to use as a source of data (by field name)
      '                                 to create the parameter objects from.
      '************************************************************************************************

      'with all of these classes the ONLY field that is allowed to be set to NULL is the primary key
      'all other parameters must be instantiated to at least a blank value.

      '      UPDATE
      'tblDefaultUserManagement
      'SET
      'blnChangeEmployee  =  ?
      'blnDeleteEmployee  =  ?
      'blnViewEmployee  =  ?
      'blnBackProcessEmployee  =  ?
      'blnViewCompany  =  ?
      'blnChangeCompany  =  ?
      'blnFBI  =  ?
      'blnSupervisor  =  ?
      'blnAllowPayrollMode  =  ?
      'blnShowReportSelection  =  ?
      'blnCreateCompanies  =  ?
      'blnBackupAllowed  =  ?
      'blnHideBulletinMsg  =  ?


      On Error GoTo AppendDefaultUserManagementQueryParamsErr

      ' All thirteen values are booleans, appended in SET-list order. Because every slot has the
      ' same type, moving one line swaps two permissions without any error being raised.
      With rcmdTorteTec

         .Parameters.Append(.CreateParameter("blnChangeEmployee:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.ChangeEmployee))
         .Parameters.Append(.CreateParameter("blnDeleteEmployee:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.DeleteEmployee))
         .Parameters.Append(.CreateParameter("blnViewEmployee:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.ViewEmployee))
         .Parameters.Append(.CreateParameter("blnBackProcessEmployee:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.BackProcessEmployee))
         .Parameters.Append(.CreateParameter("blnViewCompany:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.ViewCompany))
         .Parameters.Append(.CreateParameter("blnChangeCompany:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.ChangeCompany))
         .Parameters.Append(.CreateParameter("blnFBI:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.FBI))
         .Parameters.Append(.CreateParameter("blnSupervisor:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.Supervisor))
         .Parameters.Append(.CreateParameter("blnAllowPayrollMode:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.AllowPayrollMode))
         .Parameters.Append(.CreateParameter("blnShowReportSelection:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.ShowReportSelection))
         .Parameters.Append(.CreateParameter("blnCreateCompanies:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.CreateCompanies))
         .Parameters.Append(.CreateParameter("blnBackupAllowed:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.BackupAllowed))
         .Parameters.Append(.CreateParameter("blnHideBulletinMsg:", adBoolean, adParamInput, 0, vobjDefaultUserManagement.HideBulletinMsg))

      End With

      ' As with departments, the function returns True or raises, never False.
      AppendDefaultUserManagementQueryParams = True
      Exit Function
AppendDefaultUserManagementQueryParamsErr:
      With Err
         ' Same relabel-and-reraise pattern as AppendDepartmentQueryParams. The literal below must
         ' name this routine, or the error will point to the wrong place.
         If UCase(.Source) = UCase(My.Application.Info.Title) Then
            .Source = "clsQTACBL.AppendDefaultUserManagementQueryParams"
         End If
         .Raise(.Number, .Source, .Description)
      End With
   End Function

#End Region

#Region "clsSection:"

   '01234567890123456789012345678901234567890123456789012345678901234567890123456789
   '        10        20        30        40        50        60        70        80

   Private Function AppendSectionQueryParams( _
         ByRef rcmdTorteTec As ADODB.Command, _
         ByVal vobjSection As clsSection _
         ) As Boolean

      '************************************************************************************************
      'Description:
      'Takes an instantiated but UNTOUCHED command object (the first part of the select statement is
      'built and then the parameter objects are created and appended to the command objects Parameters
      'collection) and appends all of the fields from the passed class module as parameters to the command object.
      'Parameters:
      '   ByRef rcmdTorteTec               The command object to append the Parameter objects to
      '   ByVal vobjSection          The class module to use as a source of data (by field name)
      '                                 to create the parameter objects from.
      '************************************************************************************************

      'with all of these classes the ONLY field that is allowed to be set to NULL is the primary key
      'all other parameters must be instantiated to at least a blank value.

      '      UPDATE
      'tblSection
      'SET
      'blnModifiable  =  ?
      'strDescription  =  ?
      'strSection  =  ?

      On Error GoTo AppendSectionQueryParamsErr

      With rcmdTorteTec

         ' Modifiable is the first slot here because the SET list for tblSection has no company
         ' key.
         .Parameters.Append(.CreateParameter("blnModifiable:", adBoolean, adParamInput, 0, vobjSection.Modifiable))
         ' Both text fields are defaulted to empty text before the parameter is built, so neither
         ' is sent as NULL.
         If vobjSection.Description Is Nothing Then vobjSection.Description = ""
         .Parameters.Append(.CreateParameter("strDescription:", adVarChar, adParamInput, 35, vobjSection.Description))
         If vobjSection.Section Is Nothing Then vobjSection.Section = ""
         ' Size 6 is the declared maximum length for strSection.
         .Parameters.Append(.CreateParameter("strSection:", adVarChar, adParamInput, 6, vobjSection.Section))

      End With

      AppendSectionQueryParams = True
      Exit Function
AppendSectionQueryParamsErr:
      With Err
         ' Same relabel-and-reraise pattern. The literal below must name this routine.
         If UCase(.Source) = UCase(My.Application.Info.Title) Then
            .Source = "clsQTACBL.AppendSectionQueryParams"
         End If
         .Raise(.Number, .Source, .Description)
      End With
   End Function

#End Region

#Region "clsDepartmentCosting:"

   '01234567890123456789012345678901234567890123456789012345678901234567890123456789
   '        10        20        30        40        50        60        70        80

   Private Function AppendDepartmentCostingQueryParams( _
         ByRef rcmdTorteTec As ADODB.Command, _
         ByVal vobjDepartmentCosting As clsDepartmentCosting _
         ) As Boolean

      '************************************************************************************************
      'Description:
      'Takes an instantiated but UNTOUCHED command object (the first part of the select statement is
      'built and then the parameter objects are created and appended to the command objects Parameters
      'collection) and appends all of the fields from the passed class module as parameters to the command object.
      'Parameters:
      '   ByRef rcmdTorteTec               The command object to append the Parameter objects to
      '   ByVal vobjDepartmentCosting          The class module to use as a source of data (by field name)
      '                                 to create the parameter objects from.
      '************************************************************************************************

      'with all of these classes the ONLY field that is allowed to be set to NULL is the primary key
      'all other parameters must be instantiated to at least a blank value.

      '      UPDATE
      'tblDepartmentCosting
      'SET
      'lngFKEmployee  =  ?
      'lngFKDepartment  =  ?
      'dblAllocationPercentage  =  ?
      'lngDepartmentIndex  =  ?

      On Error GoTo AppendDepartmentCostingQueryParamsErr

      ' This entity has no text fields, so nothing is defaulted. Three integer slots share a type,
      ' so swapping FKEmployee and FKDepartment would pass unnoticed and store each key in the
      ' other's column.
      With rcmdTorteTec
         .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, 0, vobjDepartmentCosting.FKEmployee))
         .Parameters.Append(.CreateParameter("lngFKDepartment:", adInteger, adParamInput, 0, vobjDepartmentCosting.FKDepartment))
         ' AllocationPercentage is sent as a double exactly as held, with no range check in this
         ' routine.
         .Parameters.Append(.CreateParameter("dblAllocationPercentage:", adDouble, adParamInput, 0, vobjDepartmentCosting.AllocationPercentage))
         .Parameters.Append(.CreateParameter("lngDepartmentIndex:", adInteger, adParamInput, 0, vobjDepartmentCosting.DepartmentIndex))

      End With

      AppendDepartmentCostingQueryParams = True
      Exit Function
AppendDepartmentCostingQueryParamsErr:
      With Err
         ' Same relabel-and-reraise pattern. The literal below must name this routine.
         If UCase(.Source) = UCase(My.Application.Info.Title) Then
            .Source = "clsQTACBL.AppendDepartmentCostingQueryParams"
         End If
         .Raise(.Number, .Source, .Description)
      End With
   End Function

#End Region

#Region "clsDivision:"

   '01234567890123456789012345678901234567890123456789012345678901234567890123456789
   '        10        20        30        40        50        60        70        80

   Private Function AppendDivisionQueryParams( _
         ByRef rcmdTorteTec As ADODB.Command, _
         ByVal vobjDivision As clsDivision _
         ) As Boolean

      '************************************************************************************************
      'Description:
      'Takes an instantiated but UNTOUCHED command object (the first part of the select statement is
      'built and then the parameter objects are created and appended to the command objects Parameters
      'collection) and appends all of the fields from the passed class module as parameters to the command object.
      'Parameters:
      '   ByRef rcmdTorteTec               The command object to append the Parameter objects to
      '   ByVal vobjDivision          The class module to use as a source of data (by field name)
      '                                 to create the parameter objects from.
      '************************************************************************************************

      'with all of these classes the ONLY field that is allowed to be set to NULL is the primary key
      'all other parameters must be instantiated to at least a blank value.

      '      UPDATE
      'tblDivision
      'SET
      'lngFKCompany  =  ?
      'blnModifiable  =  ?
      'strDivisionName  =  ?
      'strShortCode  =  ?
      'strDivisionGlCode  =  ?
      'strLogoLocation  =  ?

      On Error GoTo AppendDivisionQueryParamsErr

      ' Six slots in SET-list order. The four text fields carry different declared lengths (40,
      ' 10, 20, 255), so a reorder would also apply the wrong length limit.
      With rcmdTorteTec

         .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, 0, vobjDivision.FKCompany))
         .Parameters.Append(.CreateParameter("blnModifiable:", adBoolean, adParamInput, 0, vobjDivision.Modifiable))
         ' Each of the four text fields is defaulted to empty text before its parameter is
         ' created.
         If vobjDivision.DivisionName Is Nothing Then vobjDivision.DivisionName = ""
         .Parameters.Append(.CreateParameter("strDivisionName:", adVarChar, adParamInput, 40, vobjDivision.DivisionName))
         If vobjDivision.ShortCode Is Nothing Then vobjDivision.ShortCode = ""
         .Parameters.Append(.CreateParameter("strShortCode:", adVarChar, adParamInput, 10, vobjDivision.ShortCode))
         If vobjDivision.DivisionGLCode Is Nothing Then vobjDivision.DivisionGLCode = ""
         .Parameters.Append(.CreateParameter("strDivisionGlCode:", adVarChar, adParamInput, 20, vobjDivision.DivisionGLCode))
         If vobjDivision.LogoLocation Is Nothing Then vobjDivision.LogoLocation = ""
         ' Size 255 gives LogoLocation the longest declared length of any text parameter in these
         ' routines.
         .Parameters.Append(.CreateParameter("strLogoLocation:", adVarChar, adParamInput, 255, vobjDivision.LogoLocation))

      End With

      AppendDivisionQueryParams = True
      Exit Function
AppendDivisionQueryParamsErr:
      With Err
         ' Same relabel-and-reraise pattern. The literal below must name this routine.
         If UCase(.Source) = UCase(My.Application.Info.Title) Then
            .Source = "clsQTACBL.AppendDivisionQueryParams"
         End If
         .Raise(.Number, .Source, .Description)
      End With
   End Function

#End Region

#Region "clsEmployeeAdditionDeduction:"

   '01234567890123456789012345678901234567890123456789012345678901234567890123456789
   '        10        20        30        40        50        60        70        80

   Private Function AppendEmployeeAddDedQueryParams( _
         ByRef rcmdTorteTec As ADODB.Command, _
         ByVal vobjEmployeeAdditionDeduction As clsEmployeeAdditionDeduction _
         ) As Boolean

      '************************************************************************************************
      'Description:
      'Takes an instantiated but UNTOUCHED command object (the first part of the select statement is
      'built and then the parameter objects are created and appended to the command objects Parameters
      'collection) and appends all of the fields from the passed class module as parameters to the command object.
      'Parameters:
      '   ByRef rcmdTorteTec               The command object to append the Parameter objects to
      '   ByVal vobjEmployeeAdditionDeduction          The class module to use as a source of data (by field name)
      '                                 to create the parameter objects from.
      '************************************************************************************************

      'with all of these classes the ONLY field that is allowed to be set to NULL is the primary key
      'all other parameters must be instantiated to at least a blank value.

      '      UPDATE
      'tblEmployeeAdditionDeduction
      'SET
      'lngFKAdditionDeduction  =  ?
      'lngFKEmployee  =  ?
      'blnHours  =  ?
      'dblValue  =  ?
      'dblLoanAmount  =  ?
      'dblBFLoanAmount  =  ?
      'dblLoanDeduction  =  ?
      'dblBFLoanDeduction  =  ?
      'dtmRBStartDate  =  ?
      'lngFKLUPaymentMethod  =  ?
      'lngFKBankAccount  =  ?
      'blnCISDedn  =  ?
      'lngFKCustomer  =  ?
      'lngFKBillingRate  =  ?
      'strPayAndBillRef  =  ?
      'blnUmbrellaExp  =  ?
      'dblRate  =  ?
      'lngFKGeneralLedger  =  ?
      'lngFKDepartment  =  ?

      On Error GoTo AppendEmployeeAddDedQueryParamsErr

      ' Nineteen parameters, appended in SET-list order. Five adjacent doubles and several integer
      ' keys share types, so a swapped pair would not be caught by type and would store amounts or
      ' keys in the wrong columns.
      With rcmdTorteTec

         .Parameters.Append(.CreateParameter("lngFKAdditionDeduction:", adInteger, adParamInput, 0, vobjEmployeeAdditionDeduction.FKAdditionDeduction))
         .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, 0, vobjEmployeeAdditionDeduction.FKEmployee))
         .Parameters.Append(.CreateParameter("blnHours:", adBoolean, adParamInput, 0, vobjEmployeeAdditionDeduction.Hours))
         .Parameters.Append(.CreateParameter("dblValue:", adDouble, adParamInput, 0, vobjEmployeeAdditionDeduction.Value))
         .Parameters.Append(.CreateParameter("dblLoanAmount:", adDouble, adParamInput, 0, vobjEmployeeAdditionDeduction.LoanAmount))
         .Parameters.Append(.CreateParameter("dblBFLoanAmount:", adDouble, adParamInput, 0, vobjEmployeeAdditionDeduction.BFLoanAmount))
         .Parameters.Append(.CreateParameter("dblLoanDeduction:", adDouble, adParamInput, 0, vobjEmployeeAdditionDeduction.LoanDeduction))
         .Parameters.Append(.CreateParameter("dblBFLoanDeduction:", adDouble, adParamInput, 0, vobjEmployeeAdditionDeduction.BFLoanDeduction))
         ' The date is passed as held. Only the text field in this routine is checked for Nothing.
         .Parameters.Append(.CreateParameter("dtmRBStartDate:", adDate, adParamInput, 0, vobjEmployeeAdditionDeduction.RBStartDate))
         .Parameters.Append(.CreateParameter("lngFKLUPaymentMethod:", adInteger, adParamInput, 0, vobjEmployeeAdditionDeduction.FKLUPaymentMethod))
         .Parameters.Append(.CreateParameter("lngFKBankAccount:", adInteger, adParamInput, 0, vobjEmployeeAdditionDeduction.FKBankAccount))
         .Parameters.Append(.CreateParameter("blnCISDedn:", adBoolean, adParamInput, 0, vobjEmployeeAdditionDeduction.CISDedn))
         .Parameters.Append(.CreateParameter("lngFKCustomer:", adInteger, adParamInput, 0, vobjEmployeeAdditionDeduction.FKCustomer))
         .Parameters.Append(.CreateParameter("lngFKBillingRate:", adInteger, adParamInput, 0, vobjEmployeeAdditionDeduction.FKBillingRate))
         ' PayandBillRef is the only text field for this entity and the only value defaulted to
         ' empty text.
         If vobjEmployeeAdditionDeduction.PayandBillRef Is Nothing Then vobjEmployeeAdditionDeduction.PayandBillRef = ""
         ' Size 15 is the declared maximum length of this text parameter.
         .Parameters.Append(.CreateParameter("strPayAndBillRef", adVarChar, adParamInput, 15, vobjEmployeeAdditionDeduction.PayandBillRef))
         .Parameters.Append(.CreateParameter("blnUmbrellaExp:", adBoolean, adParamInput, 0, vobjEmployeeAdditionDeduction.UmbrellaExp))
         .Parameters.Append(.CreateParameter("dblRate:", adDouble, adParamInput, 0, vobjEmployeeAdditionDeduction.Rate))
         .Parameters.Append(.CreateParameter("lngFKGeneralLedger:", adInteger, adParamInput, 0, vobjEmployeeAdditionDeduction.FKGeneralLedger))
         .Parameters.Append(.CreateParameter("lngFKDepartment:", adInteger, adParamInput, 0, vobjEmployeeAdditionDeduction.FKDepartment))

      End With

      AppendEmployeeAddDedQueryParams = True
      Exit Function
AppendEmployeeAddDedQueryParamsErr:
      With Err
         ' Same relabel-and-reraise pattern. The literal below must name this routine.
         If UCase(.Source) = UCase(My.Application.Info.Title) Then
            .Source = "clsQTACBL.AppendEmployeeAddDedQueryParams"
         End If
         .Raise(.Number, .Source, .Description)
      End With
   End Function

   '01234567890123456789012345678901234567890123456789012345678901234567890123456789
   '        10        20        30        40        50        60        70        80


#End Region

#Region "clsEmployeeAEO:"

   '01234567890123456789012345678901234567890123456789012345678901234567890123456789
   '        10        20        30        40        50        60        70        80

   Private Function AppendEmployeeAEOQueryParams( _
         ByRef rcmdTorteTec As ADODB.Command, _
         ByVal vobjEmployeeAEO As clsEmployeeAEO _
         ) As Boolean

      '************************************************************************************************
      'Description:
      'Takes an instantiated but UNTOUCHED command object (the first part of the select statement is
      'built and then the parameter objects are created and appended to the command objects Parameters
      'collection) and appends all of the fields from the passed class module as parameters to the command object.
      'Parameters:
      '   ByRef rcmdTorteTec               The command object to append the Parameter objects to
      '   ByVal vobjEmployeeAEO          The class module to use as a source of data (by field name)
      '                                 to create the parameter objects from.
      '************************************************************************************************

      'with all of these classes the ONLY field that is allowed to be set to NULL is the primary key
      'all other parameters must be instantiated to at least a blank value.

      '      UPDATE
      'tblEmployeeAEO
      'SET
      'lngFKEmployee  =  ?
      'lngFKLUAEO  =  ?
      'dblValue  =  ?
      'dblLoanAmount  =  ?
      'dblBFLoanAmount  =  ?
      'dblLoanDeduction  =  ?
      'dblBFLoanDeduction  =  ?
      'dtmRBStartDate  =  ?
      'strAEOReferenceNumber  =  ?
      'dtmAEODateOfIssue  =  ?
      'dtmAEODateReceived  =  ?
      'dtmFinishDate  =  ?
      'strAOEIssuingBodyReference  =  ?
      'blnAEOApplyAdminCharge  =  ?
      'dblProtectedEarnings  =  ?
      'blnPaymentsFinished  =  ?
      'blnCAOEARequired  =  ?


      On Error GoTo AppendEmployeeAEOQueryParamsErr

      ' Seventeen parameters, appended in SET-list order. The four date slots and five double
      ' slots line up only by position, so issue, received and finish dates would silently trade
      ' places if lines were reordered.
      With rcmdTorteTec

         .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, 0, vobjEmployeeAEO.FKEmployee))
         .Parameters.Append(.CreateParameter("lngFKLUAEO:", adInteger, adParamInput, 0, vobjEmployeeAEO.FKLUAEO))
         .Parameters.Append(.CreateParameter("dblValue:", adDouble, adParamInput, 0, vobjEmployeeAEO.Value))
         .Parameters.Append(.CreateParameter("dblLoanAmount:", adDouble, adParamInput, 0, vobjEmployeeAEO.LoanAmount))
         .Parameters.Append(.CreateParameter("dblBFLoanAmount:", adDouble, adParamInput, 0, vobjEmployeeAEO.BFLoanAmount))
         .Parameters.Append(.CreateParameter("dblLoanDeduction:", adDouble, adParamInput, 0, vobjEmployeeAEO.LoanDeduction))
         .Parameters.Append(.CreateParameter("dblBFLoanDeduction:", adDouble, adParamInput, 0, vobjEmployeeAEO.BFLoanDeduction))
         .Parameters.Append(.CreateParameter("dtmRBStartDate:", adDate, adParamInput, 0, vobjEmployeeAEO.RBStartDate))
         ' Both text fields here declare size 50 and are each defaulted to empty text before their
         ' parameter is created.
         If vobjEmployeeAEO.AEOReferenceNumber Is Nothing Then vobjEmployeeAEO.AEOReferenceNumber = ""
         .Parameters.Append(.CreateParameter("strAEOReferenceNumber:", adVarChar, adParamInput, 50, vobjEmployeeAEO.AEOReferenceNumber))
         ' Date fields are passed as held, without the Nothing check applied to text.
         .Parameters.Append(.CreateParameter("dtmAEODateOfIssue:", adDate, adParamInput, 0, vobjEmployeeAEO.AEODateOfIssue))
         .Parameters.Append(.CreateParameter("dtmAEODateReceived:", adDate, adParamInput, 0, vobjEmployeeAEO.AEODateReceived))
         .Parameters.Append(.CreateParameter("dtmFinishDate:", adDate, adParamInput, 0, vobjEmployeeAEO.FinishDate))
         If vobjEmployeeAEO.AOEIssuingBodyReference Is Nothing Then vobjEmployeeAEO.AOEIssuingBodyReference = ""
         .Parameters.Append(.CreateParameter("strAOEIssuingBodyReference:", adVarChar, adParamInput, 50, vobjEmployeeAEO.AOEIssuingBodyReference))
         .Parameters.Append(.CreateParameter("blnAEOApplyAdminCharge:", adBoolean, adParamInput, 0, vobjEmployeeAEO.AEOApplyAdminCharge))
         ' ProtectedEarnings is sent as a double exactly as held, with no range check in this
         ' routine.
         .Parameters.Append(.CreateParameter("dblProtectedEarnings:", adDouble, adParamInput, 0, vobjEmployeeAEO.ProtectedEarnings))
         .Parameters.Append(.CreateParameter("blnPaymentsFinished:", adBoolean, adParamInput, 0, vobjEmployeeAEO.PaymentsFinished))
         .Parameters.Append(.CreateParameter("blnCAOEARequired:", adBoolean, adParamInput, 0, vobjEmployeeAEO.CAOEARequired))

      End With

      AppendEmployeeAEOQueryParams = True
      Exit Function
AppendEmployeeAEOQueryParamsErr:
      With Err
         ' Same relabel-and-reraise pattern. The literal below must name this routine.
         If UCase(.Source) = UCase(My.Application.Info.Title) Then
            .Source = "clsQTACBL.AppendEmployeeAEOQueryParams"
         End If
         .Raise(.Number, .Source, .Description)
      End With
   End Function

#End Region

End Class
