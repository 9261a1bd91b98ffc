Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY
Imports System.Data.SqlClient
Imports ADODB


Partial Public Class clsQTACBL

	''' <summary>
	''' Appends the 14 SMP parameters to the command in a fixed order. It returns True on success;
	''' any failure is raised again to the caller, so the caller never gets False back.
	''' </summary>
	Private Function AppendEmployeeSMPQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjEmployeeSMP As clsEmployeeSMP) As Boolean

		'Purpose : This function appends all the necessary parameters
		'          to the pass in Command object. It uses the values from
		'          the passed in class module object to poplate the parameters.
		'Inputs  : 1. ByRef rcmdTorteTec A reference to the command object to append
		'            the parameters to.
		'          2.  ByVal vobjclass As clsclass - The class module object used
		'              to populate the paramerters.

		On Error GoTo ErrHandler

		' ADO binds these parameters by position, not by name, so the order must match the command
		' text. Moving or inserting one shifts every later value onto the wrong placeholder.
		With rcmdTorteTec

			.Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, , vobjEmployeeSMP.FKEmployee))
			.Parameters.Append(.CreateParameter("dtmExpectedDate:", adDate, adParamInput, , vobjEmployeeSMP.ExpectedDate))
			.Parameters.Append(.CreateParameter("dtmActualDate:", adDate, adParamInput, , vobjEmployeeSMP.ActualDate))
			.Parameters.Append(.CreateParameter("blnStillBirth:", adBoolean, adParamInput, , vobjEmployeeSMP.StillBirth))
			.Parameters.Append(.CreateParameter("dtmPRIStart:", adDate, adParamInput, , vobjEmployeeSMP.PRIstart))
			.Parameters.Append(.CreateParameter("dtmNotifiedLeaveStart:", adDate, adParamInput, , vobjEmployeeSMP.NotifiedLeaveStart))
			.Parameters.Append(.CreateParameter("dtmSMPStop:", adDate, adParamInput, , vobjEmployeeSMP.SMPStop))
			.Parameters.Append(.CreateParameter("dblMAPaid:", adDouble, adParamInput, , vobjEmployeeSMP.MAPaid))
			.Parameters.Append(.CreateParameter("lngBasicAdjustment:", adInteger, adParamInput, , vobjEmployeeSMP.BasicAdjustment))
			.Parameters.Append(.CreateParameter("dblAverageWeeklyEarnings:", adDouble, adParamInput, , vobjEmployeeSMP.AverageWeeklyEarnings))
			.Parameters.Append(.CreateParameter("blnMATB1Provided:", adBoolean, adParamInput, , vobjEmployeeSMP.MATB1Provided))
			.Parameters.Append(.CreateParameter("dblLEL:", adDouble, adParamInput, , vobjEmployeeSMP.LEL))
			.Parameters.Append(.CreateParameter("lngLatestWeekNo:", adInteger, adParamInput, , vobjEmployeeSMP.LatestWeekNo))
			.Parameters.Append(.CreateParameter("dtmNotifiedLeaveEnd:", adDate, adParamInput, , vobjEmployeeSMP.NotifiedLeaveEnd))

		End With

		Return True

' This is reached only through On Error, because Return True leaves the function first on success.
ErrHandler:
		' Only an error whose Source is this application's own title gets renamed to this method.
		' Errors from ADO or the data provider keep their own source. The comparison ignores case.
		Dim objErr As ErrObject = Err

		'Preserve the current form's error handling.
		If UCase(objErr.Source) = UCase(My.Application.Info.Title) Then
			objErr.Source = "clsQTACBL.AppendEmployeeSMPQueryParams"
		End If

		'Pass the error back to the calling procedure's error handler.
		objErr.Raise(Err.Number, objErr.Source, Err.Description)
		objErr = Nothing

	End Function

	''' <summary>
	''' Appends the personal representative's two keys and seven text fields. Each text field is
	''' sent as varchar of up to 50 characters.
	''' </summary>
	Private Function AppendPersonalRepQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPersonalRep As clsPersonalRep) As Boolean

		'Purpose : This function appends all the necessary parameters
		'          to the pass in Command object. It uses the values from
		'          the passed in class module object to poplate the parameters.
		'Inputs  : 1. ByRef rcmdTorteTec A reference to the command object to append
		'            the parameters to.
		'          2.  ByVal vobjclass As clsclass - The class module object used
		'              to populate the paramerters.

		On Error GoTo ErrHandler

		With rcmdTorteTec

			.Parameters.Append(.CreateParameter("lngFKTitlePersonalRep:", adInteger, adParamInput, , vobjPersonalRep.FKTitlePersonalRep))
			.Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, , vobjPersonalRep.FKEmployee))
			' A Nothing string is replaced with an empty string before it is bound. The change is
			' made on the passed object itself, so the caller sees "" in that property afterwards.
			If vobjPersonalRep.PersonalRepSurname Is Nothing Then vobjPersonalRep.PersonalRepSurname = ""
			.Parameters.Append(.CreateParameter("strPersonalRepSurname:", adVarChar, adParamInput, 50, vobjPersonalRep.PersonalRepSurname))
			If vobjPersonalRep.PersonalRepForenames Is Nothing Then vobjPersonalRep.PersonalRepForenames = ""
			.Parameters.Append(.CreateParameter("strPersonalRepForenames:", adVarChar, adParamInput, 50, vobjPersonalRep.PersonalRepForenames))
			If vobjPersonalRep.PersonalRepAddress1 Is Nothing Then vobjPersonalRep.PersonalRepAddress1 = ""
			.Parameters.Append(.CreateParameter("strPersonalRepAddress1:", adVarChar, adParamInput, 50, vobjPersonalRep.PersonalRepAddress1))
			If vobjPersonalRep.PersonalRepAddress2 Is Nothing Then vobjPersonalRep.PersonalRepAddress2 = ""
			.Parameters.Append(.CreateParameter("strPersonalRepAddress2:", adVarChar, adParamInput, 50, vobjPersonalRep.PersonalRepAddress2))
			If vobjPersonalRep.PersonalRepAddress3 Is Nothing Then vobjPersonalRep.PersonalRepAddress3 = ""
			.Parameters.Append(.CreateParameter("strPersonalRepAddress3:", adVarChar, adParamInput, 50, vobjPersonalRep.PersonalRepAddress3))
			If vobjPersonalRep.PersonalRepAddress4 Is Nothing Then vobjPersonalRep.PersonalRepAddress4 = ""
			.Parameters.Append(.CreateParameter("strPersonalRepAddress4:", adVarChar, adParamInput, 50, vobjPersonalRep.PersonalRepAddress4))
			If vobjPersonalRep.PersonalRepPostCode Is Nothing Then vobjPersonalRep.PersonalRepPostCode = ""
			.Parameters.Append(.CreateParameter("strPersonalRepPostCode:", adVarChar, adParamInput, 50, vobjPersonalRep.PersonalRepPostCode))


		End With

		Return True

ErrHandler:
		Dim objErr As ErrObject = Err

		'Preserve the current form's error handling.
		If UCase(objErr.Source) = UCase(My.Application.Info.Title) Then
			objErr.Source = "clsQTACBL.AppendPersonalRepQueryParams"
		End If

		'Pass the error back to the calling procedure's error handler.
		objErr.Raise(Err.Number, objErr.Source, Err.Description)
		objErr = Nothing

	End Function

	''' <summary>
	''' Appends the 13 SPP parameters in the positional order the command expects. Like the other
	''' methods, it returns True or raises.
	''' </summary>
	Private Function AppendEmployeeSPPQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjEmployeeSPP As clsEmployeeSPP) As Boolean

		'Purpose : This function appends all the necessary parameters
		'          to the pass in Command object. It uses the values from
		'          the passed in class module object to poplate the parameters.
		'Inputs  : 1. ByRef rcmdTorteTec A reference to the command object to append
		'            the parameters to.
		'          2.  ByVal vobjclass As clsclass - The class module object used
		'              to populate the paramerters.

		On Error GoTo ErrHandler

		With rcmdTorteTec

			.Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, , vobjEmployeeSPP.FKEmployee))
			.Parameters.Append(.CreateParameter("blnAdoption:", adBoolean, adParamInput, , vobjEmployeeSPP.Adoption))
			.Parameters.Append(.CreateParameter("dtmMatchNotified:", adDate, adParamInput, , vobjEmployeeSPP.MatchNotified))
			.Parameters.Append(.CreateParameter("dtmExpectedDate:", adDate, adParamInput, , vobjEmployeeSPP.ExpectedDate))
			.Parameters.Append(.CreateParameter("dtmActualDate:", adDate, adParamInput, , vobjEmployeeSPP.ActualDate))
			.Parameters.Append(.CreateParameter("blnStillBirth:", adBoolean, adParamInput, , vobjEmployeeSPP.StillBirth))
			.Parameters.Append(.CreateParameter("dtmNotifiedLeaveStart:", adDate, adParamInput, , vobjEmployeeSPP.NotifiedLeaveStart))
			.Parameters.Append(.CreateParameter("dtmSPPStop:", adDate, adParamInput, , vobjEmployeeSPP.SPPStop))
			.Parameters.Append(.CreateParameter("lngBasicAdjustment:", adInteger, adParamInput, , vobjEmployeeSPP.BasicAdjustment))
			.Parameters.Append(.CreateParameter("dblAverageWeeklyEarnings:", adDouble, adParamInput, , vobjEmployeeSPP.AverageWeeklyEarnings))
			.Parameters.Append(.CreateParameter("blnSC1Provided:", adBoolean, adParamInput, , vobjEmployeeSPP.SC3Provided))
			.Parameters.Append(.CreateParameter("dblLEL:", adDouble, adParamInput, , vobjEmployeeSPP.LEL))
			.Parameters.Append(.CreateParameter("dtmNotifiedLeaveEnd:", adDate, adParamInput, , vobjEmployeeSPP.NotifiedLeaveEnd))

		End With

		Return True

ErrHandler:
		Dim objErr As ErrObject = Err

		'Preserve the current form's error handling.
		If UCase(objErr.Source) = UCase(My.Application.Info.Title) Then
			objErr.Source = "clsQTACBL.AppendEmployeeSPPQueryParams"
		End If

		'Pass the error back to the calling procedure's error handler.
		objErr.Raise(Err.Number, objErr.Source, Err.Description)
		objErr = Nothing

	End Function

	''' <summary>
	''' Appends the monthly employer totals: 38 parameters that lead with company and month number.
	''' The caller's command text must list the same 38 placeholders in the same order.
	''' </summary>
	Private Function AppendEOYTotalQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjEOYTotal As clsEOYTotal) As Boolean

		'Purpose : This function appends all the necessary parameters
		'          to the pass in Command object. It uses the values from
		'          the passed in class module object to poplate the parameters.
		'Inputs  : 1. ByRef rcmdTorteTec A reference to the command object to append
		'            the parameters to.
		'          2.  ByVal vobjclass As clsclass - The class module object used
		'              to populate the paramerters.

		On Error GoTo ErrHandler

		With rcmdTorteTec

			.Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, , vobjEOYTotal.FKCompany))
			.Parameters.Append(.CreateParameter("lngMonthNumber:", adInteger, adParamInput, , vobjEOYTotal.MonthNumber))
			.Parameters.Append(.CreateParameter("dblTaxFunding:", adDouble, adParamInput, , vobjEOYTotal.TaxFunding))
			.Parameters.Append(.CreateParameter("dblSAPSMPSPPSSPFunding:", adDouble, adParamInput, , vobjEOYTotal.SAPSMPSPPSSPFunding))
			.Parameters.Append(.CreateParameter("dblTaxCreditFunding:", adDouble, adParamInput, , vobjEOYTotal.TaxCreditFunding))
			.Parameters.Append(.CreateParameter("dblIncentive:", adDouble, adParamInput, , vobjEOYTotal.Incentive))
			.Parameters.Append(.CreateParameter("dblCISDeductions:", adDouble, adParamInput, , vobjEOYTotal.CISDeductions))
			.Parameters.Append(.CreateParameter("dblSubContractorPayments:", adDouble, adParamInput, , vobjEOYTotal.SubContractorPayments))
			.Parameters.Append(.CreateParameter("dblIRPayments:", adDouble, adParamInput, , vobjEOYTotal.IRPayments))
			.Parameters.Append(.CreateParameter("dblSSPRecovery:", adDouble, adParamInput, , vobjEOYTotal.SSPRecovery))
			.Parameters.Append(.CreateParameter("dblSMPRecovery:", adDouble, adParamInput, , vobjEOYTotal.SMPRecovery))
			.Parameters.Append(.CreateParameter("dblSMPNIComp:", adDouble, adParamInput, , vobjEOYTotal.SMPNIComp))
			.Parameters.Append(.CreateParameter("dblSPPRecovery:", adDouble, adParamInput, , vobjEOYTotal.SPPRecovery))
			.Parameters.Append(.CreateParameter("dblSPPNIComp:", adDouble, adParamInput, , vobjEOYTotal.SPPNIComp))
			.Parameters.Append(.CreateParameter("dblSAPRecovery:", adDouble, adParamInput, , vobjEOYTotal.SAPRecovery))
			.Parameters.Append(.CreateParameter("dblSAPNIComp:", adDouble, adParamInput, , vobjEOYTotal.SAPNIComp))
			.Parameters.Append(.CreateParameter("dblCalculatedIRReturns:", adDouble, adParamInput, , vobjEOYTotal.CalculatedIRReturns))
			.Parameters.Append(.CreateParameter("blnAlreadySentByBacs:", adBoolean, adParamInput, , vobjEOYTotal.AlreadySentByBacs))
			' Each text property left as Nothing is set to "" on the passed object before binding.
			' The caller's object is changed as well.
			If vobjEOYTotal.CISMRCorrelationID Is Nothing Then vobjEOYTotal.CISMRCorrelationID = ""
			.Parameters.Append(.CreateParameter("strCISMRCorrelationID:", adVarChar, adParamInput, 32, vobjEOYTotal.CISMRCorrelationID))
			If vobjEOYTotal.CISMRStatus Is Nothing Then vobjEOYTotal.CISMRStatus = ""
			' With size 1, the status carries a single character.
			.Parameters.Append(.CreateParameter("strCISMRStatus:", adVarChar, adParamInput, 1, vobjEOYTotal.CISMRStatus))
			If vobjEOYTotal.CISMRError Is Nothing Then vobjEOYTotal.CISMRError = ""
			.Parameters.Append(.CreateParameter("strCISMRError:", adVarChar, adParamInput, 250, vobjEOYTotal.CISMRError))
			.Parameters.Append(.CreateParameter("dblOverpaymentWithheld:", adDouble, adParamInput, , vobjEOYTotal.OverpaymentWithheld))
			.Parameters.Append(.CreateParameter("dblASPPRecovery:", adDouble, adParamInput, , vobjEOYTotal.ASPPRecovery))
			.Parameters.Append(.CreateParameter("dblASPPCompensation:", adDouble, adParamInput, , vobjEOYTotal.ASPPCompensation))
			.Parameters.Append(.CreateParameter("dblOSPPRecovery:", adDouble, adParamInput, , vobjEOYTotal.OSPPRecovery))
			.Parameters.Append(.CreateParameter("dblOSPPCompensation:", adDouble, adParamInput, , vobjEOYTotal.OSPPCompensation))
			.Parameters.Append(.CreateParameter("lngFKRTILog:", adInteger, adParamInput, , vobjEOYTotal.FKRTILog))
			If vobjEOYTotal.RTIError Is Nothing Then vobjEOYTotal.RTIError = ""
			' The size follows the length of the RTI error text, with a minimum of 1, so the whole
			' text is bound.
			.Parameters.Append(.CreateParameter("strRTIError:", adVarChar, adParamInput, Math.Max(1, Len(vobjEOYTotal.RTIError)), vobjEOYTotal.RTIError))
			.Parameters.Append(.CreateParameter("dblNICHoliday:", adDouble, adParamInput, , vobjEOYTotal.NICHoliday))
			If vobjEOYTotal.Notes Is Nothing Then vobjEOYTotal.Notes = ""
			.Parameters.Append(.CreateParameter("strNotes:", adVarChar, adParamInput, 250, vobjEOYTotal.Notes))
			If vobjEOYTotal.Notes2 Is Nothing Then vobjEOYTotal.Notes2 = ""
			' Notes2 allows 1000 characters, against 250 for Notes.
			.Parameters.Append(.CreateParameter("strNotes2:", adVarChar, adParamInput, 1000, vobjEOYTotal.Notes2))
			.Parameters.Append(.CreateParameter("blnP32ReportRun:", adBoolean, adParamInput, , vobjEOYTotal.P32ReportRun))
			.Parameters.Append(.CreateParameter("dblEmploymentAllowance:", adDouble, adParamInput, , vobjEOYTotal.EmploymentAllowance))
			.Parameters.Append(.CreateParameter("dblShPPRecovery:", adDouble, adParamInput, , vobjEOYTotal.ShPPRecovery))
			.Parameters.Append(.CreateParameter("dblShPPCompensation:", adDouble, adParamInput, , vobjEOYTotal.ShPPCompensation))
			.Parameters.Append(.CreateParameter("dblEmpAllowanceDue:", adDouble, adParamInput, , vobjEOYTotal.EmpAllowanceDue))
			.Parameters.Append(.CreateParameter("lngWPKEOYTotal:", adInteger, adParamInput, , vobjEOYTotal.WPKEOYTotal))
			' The enum value is sent as a 32-bit integer parameter.
			.Parameters.Append(.CreateParameter("lngenmPortalRowStatus:", adInteger, adParamInput, , vobjEOYTotal.enmPortalRowStatus))

		End With

		Return True

ErrHandler:
		' This method matches the Source against the assembly name, and the case must match
		' exactly. The other methods in this class match against the application title and ignore
		' case.
		Dim objErr As ErrObject = Err

		'Preserve the current form's error handling.
		If objErr.Source = My.Application.Info.AssemblyName Then
			objErr.Source = "clsQTACBL.AppendEOYTotalQueryParams"
		End If

		'Pass the error back to the calling procedure's error handler.
		objErr.Raise(Err.Number, objErr.Source, Err.Description)
		objErr = Nothing

	End Function


	''' <summary>
	''' Appends the five error log parameters. The user name is bound as varchar of size 15, the
	''' description as 255 and the source as 100.
	''' </summary>
	Private Function AppendErrorLogQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjErrorLog As clsErrorLog) As Boolean

		'Purpose : This function appends all the necessary parameters
		'          to the pass in Command object. It uses the values from
		'          the passed in class module object to poplate the parameters.
		'Inputs  : 1. ByRef rcmdTorteTec A reference to the command object to append
		'            the parameters to.
		'          2.  ByVal vobjclass As clsclass - The class module object used
		'              to populate the paramerters.

		On Error GoTo ErrHandler

		With rcmdTorteTec

			.Parameters.Append(.CreateParameter("dtmErrorDate:", adDate, adParamInput, , vobjErrorLog.ErrorDate))
			If vobjErrorLog.UserName Is Nothing Then vobjErrorLog.UserName = ""
			' UserName is defaulted to "" on the passed object, so the caller's object changes
			' too.
			.Parameters.Append(.CreateParameter("strUserName:", adVarChar, adParamInput, 15, vobjErrorLog.UserName))
			.Parameters.Append(.CreateParameter("lngErrorNumber:", adInteger, adParamInput, , vobjErrorLog.ErrorNumber))
			.Parameters.Append(.CreateParameter("strErrorDescription:", adVarChar, adParamInput, 255, vobjErrorLog.ErrorDescription))
			.Parameters.Append(.CreateParameter("strErrorSource:", adVarChar, adParamInput, 100, vobjErrorLog.ErrorSource))

		End With

		Return True

ErrHandler:
		Dim objErr As ErrObject = Err

		'Preserve the current form's error handling.
		If UCase(objErr.Source) = UCase(My.Application.Info.Title) Then
			objErr.Source = "clsQTACBL.AppendErrorLogQueryParams"
		End If

		'Pass the error back to the calling procedure's error handler.
		objErr.Raise(Err.Number, objErr.Source, Err.Description)
		objErr = Nothing

	End Function


End Class
