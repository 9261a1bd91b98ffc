' Copies EPS payroll status, report message and report message link objects into ADO command
' parameters, and turns recordset rows back into collections of those objects. The Append
' functions add one input parameter per field to a command the caller has already built, in a
' fixed order, and turn any Nothing string into an empty string first. The CopyRstToColl functions
' start at the first row and fill a fresh collection with one object per row, using placeholder
' values where a column holds NULL. Errors are re-raised to the caller with the source renamed to
' clsQTACBL and the procedure name when they came from this application. The one exception is ADO
' error 3265 in the Copy functions, where execution resumes at the next statement.
Option Strict Off
Option Explicit On

Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

	'---------------------------------------------------------------------------------------
	' Procedure : AppendReportEPSPayrollStatusQueryParams
	'---------------------------------------------------------------------------------------
	Private Function AppendReportEPSPayrollStatusQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjReportEPSPayrollStatus As clsReportEPSPayrollStatus) As Boolean
        ' Adds one input parameter per EPS payroll status field to rcmdTorteTec and returns True
        ' once all have been appended. A failure partway through leaves the parameters appended so
        ' far on the command.
        Const PROCEDURE_NAME As String = "AppendReportEPSPayrollStatusQueryParams"

		' Any failure jumps to PROC_ERR, which re-raises it, so this function never returns False.
		On Error GoTo PROC_ERR

		' The parameters are appended in a fixed sequence: the two keys first, then the text
		' fields, month, year-to-date amounts, RTI fields and inactivity date, with the SHPP
		' amounts last. The command text must expect this same sequence.
		With rcmdTorteTec
			.Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, , vobjReportEPSPayrollStatus.FKCompany))
			.Parameters.Append(.CreateParameter("lngFKUser:", adInteger, adParamInput, , vobjReportEPSPayrollStatus.FKUser))
			' Writing the empty string back into the object's property means the value passed
			' here, and the value the property holds afterwards, are both "" rather than Nothing.
			If vobjReportEPSPayrollStatus.CompanyName Is Nothing Then
				vobjReportEPSPayrollStatus.CompanyName = ""
			End If
			' Each varchar parameter gets an explicit size: 50 here, 12 for the client number, 35
			' for the section, 1 for RTI status and 3 for submission type.
			.Parameters.Append(.CreateParameter("strCompanyName:", adVarChar, adParamInput, 50, vobjReportEPSPayrollStatus.CompanyName))
			If vobjReportEPSPayrollStatus.ClientNumber Is Nothing Then
				vobjReportEPSPayrollStatus.ClientNumber = ""
			End If
			.Parameters.Append(.CreateParameter("strClientNumber:", adVarChar, adParamInput, 12, vobjReportEPSPayrollStatus.ClientNumber))
			If vobjReportEPSPayrollStatus.Section Is Nothing Then
				vobjReportEPSPayrollStatus.Section = ""
			End If
			.Parameters.Append(.CreateParameter("strSection:", adVarChar, adParamInput, 35, vobjReportEPSPayrollStatus.Section))
			If vobjReportEPSPayrollStatus.EPSStatus Is Nothing Then
				vobjReportEPSPayrollStatus.EPSStatus = ""
			End If
			.Parameters.Append(.CreateParameter("strEPSStatus:", adVarChar, adParamInput, 50, vobjReportEPSPayrollStatus.EPSStatus))
			' Month and the year-to-date amounts are passed exactly as they are. A value of -1 or
			' 0 produced by the Copy function for a NULL column is sent as that number, not as
			' NULL.
			.Parameters.Append(.CreateParameter("lngMonth:", adInteger, adParamInput, , vobjReportEPSPayrollStatus.Month))
			.Parameters.Append(.CreateParameter("dblSSPRecoveryYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.SSPRecoveryYTD))
			.Parameters.Append(.CreateParameter("dblSMPRecoveryYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.SMPRecoveryYTD))
			.Parameters.Append(.CreateParameter("dblSMPCompYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.SMPCompYTD))
			.Parameters.Append(.CreateParameter("dblOSPPRecoveryYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.OSPPRecoveryYTD))
			.Parameters.Append(.CreateParameter("dblOSPPCompYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.OSPPCompYTD))
			.Parameters.Append(.CreateParameter("dblASPPRecoveryYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.ASPPRecoveryYTD))
			.Parameters.Append(.CreateParameter("dblASPPCompYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.ASPPCompYTD))
			.Parameters.Append(.CreateParameter("dblSAPRecoveryYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.SAPRecoveryYTD))
			.Parameters.Append(.CreateParameter("dblSAPCompYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.SAPCompYTD))
			.Parameters.Append(.CreateParameter("dblCISDeductionsYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.CISDeductionsYTD))
			.Parameters.Append(.CreateParameter("dblNICHolidayYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.NICHolidayYTD))
			If vobjReportEPSPayrollStatus.RTIStatus Is Nothing Then
				vobjReportEPSPayrollStatus.RTIStatus = ""
			End If
			.Parameters.Append(.CreateParameter("strRTIStatus:", adVarChar, adParamInput, 1, vobjReportEPSPayrollStatus.RTIStatus))
			If vobjReportEPSPayrollStatus.RTISubmissionType Is Nothing Then
				vobjReportEPSPayrollStatus.RTISubmissionType = ""
			End If
			.Parameters.Append(.CreateParameter("strRTISubmissionType:", adVarChar, adParamInput, 3, vobjReportEPSPayrollStatus.RTISubmissionType))
			' The inactivity date is passed unchanged, so the 1/1/1800 placeholder that
			' CopyRstToCollForReportEPSPayrollStatus gives a NULL date would be sent as that date.
			.Parameters.Append(.CreateParameter("dtmEPSInactivityDate:", adDate, adParamInput, , vobjReportEPSPayrollStatus.EPSInactivityDate))
			.Parameters.Append(.CreateParameter("dblSHPPRecoveryYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.SHPPRecoveryYTD))
			.Parameters.Append(.CreateParameter("dblSHPPCompYTD:", adDouble, adParamInput, , vobjReportEPSPayrollStatus.SHPPCompYTD))
		End With

		' Reached only when every Append call succeeded.
		AppendReportEPSPayrollStatusQueryParams = True

		Exit Function

PROC_ERR:
		' Only errors whose source is this assembly get renamed. Errors from ADO or other
		' components keep their own source, which points to where they arose.
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "clsQTACBL." & PROCEDURE_NAME
		End If
		' Re-raising with the original number and description lets callers test Err.Number as if
		' there were no handler here.
		Err.Raise(Err.Number, _
				Err.Source, _
				Err.Description)
	End Function

	''' <summary>
	''' Fills rcol with one clsReportEPSPayrollStatus for each row of rst and returns True if the
	''' recordset had rows. For example, three rows give a three-item collection and True.
	''' </summary>
	Private Function CopyRstToCollForReportEPSPayrollStatus(ByRef rst As ADODB.Recordset, ByRef rcol As clsReportEPSPayrollStatuss) As Boolean
        Const PROCEDURE_NAME As String = "CopyRstToCollForReportEPSPayrollStatus"

        On Error GoTo PROC_ERR

        ' A new collection is built on every call and only assigned to rcol at the end, so the
        ' caller's previous collection is replaced rather than added to.
        Dim collLocal As New clsReportEPSPayrollStatuss
        Dim objLocal As New clsReportEPSPayrollStatus

        With rst
            ' An empty recordset has BOF set, so it skips the loop and returns False. A recordset
            ' whose current position is at a record goes back to its first row.
            If Not .BOF Then
                .MoveFirst()
                While Not .EOF

                    ' Add("") creates the item inside the collection and returns it, so each
                    ' property set below writes straight into the stored object.
                    objLocal = collLocal.Add("")

                    ' NULL keys and NULL month become -1. For example, a row with lngFKUser NULL
                    ' and lngFKCompany 12 gives FKUser -1 and FKCompany 12.
                    If IsDBNull(.Fields("lngPKReportEPSPayrollStatus").Value) Then
                        objLocal.PKReportEPSPayrollStatus = -1
                    Else
                        objLocal.PKReportEPSPayrollStatus = .Fields("lngPKReportEPSPayrollStatus").Value
                    End If

                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        objLocal.FKCompany = -1
                    Else
                        objLocal.FKCompany = .Fields("lngFKCompany").Value
                    End If

                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        objLocal.FKUser = -1
                    Else
                        objLocal.FKUser = .Fields("lngFKUser").Value
                    End If

                    ' NULL text columns become an empty string, matching what the Append function
                    ' sends for a Nothing string.
                    If IsDBNull(.Fields("strCompanyName").Value) Then
                        objLocal.CompanyName = ""
                    Else
                        objLocal.CompanyName = .Fields("strCompanyName").Value
                    End If

                    If IsDBNull(.Fields("strClientNumber").Value) Then
                        objLocal.ClientNumber = ""
                    Else
                        objLocal.ClientNumber = .Fields("strClientNumber").Value
                    End If

                    If IsDBNull(.Fields("strSection").Value) Then
                        objLocal.Section = ""
                    Else
                        objLocal.Section = .Fields("strSection").Value
                    End If

                    If IsDBNull(.Fields("strEPSStatus").Value) Then
                        objLocal.EPSStatus = ""
                    Else
                        objLocal.EPSStatus = .Fields("strEPSStatus").Value
                    End If

                    If IsDBNull(.Fields("lngMonth").Value) Then
                        objLocal.Month = -1
                    Else
                        objLocal.Month = .Fields("lngMonth").Value
                    End If

                    ' NULL amounts become 0, so a NULL column and a true zero look the same once
                    ' read. For example, NULL SSP and 125.5 SMP give 0 and 125.5.
                    If IsDBNull(.Fields("dblSSPRecoveryYTD").Value) Then
                        objLocal.SSPRecoveryYTD = 0
                    Else
                        objLocal.SSPRecoveryYTD = .Fields("dblSSPRecoveryYTD").Value
                    End If

                    If IsDBNull(.Fields("dblSMPRecoveryYTD").Value) Then
                        objLocal.SMPRecoveryYTD = 0
                    Else
                        objLocal.SMPRecoveryYTD = .Fields("dblSMPRecoveryYTD").Value
                    End If

                    If IsDBNull(.Fields("dblSMPCompYTD").Value) Then
                        objLocal.SMPCompYTD = 0
                    Else
                        objLocal.SMPCompYTD = .Fields("dblSMPCompYTD").Value
                    End If

                    If IsDBNull(.Fields("dblOSPPRecoveryYTD").Value) Then
                        objLocal.OSPPRecoveryYTD = 0
                    Else
                        objLocal.OSPPRecoveryYTD = .Fields("dblOSPPRecoveryYTD").Value
                    End If

                    If IsDBNull(.Fields("dblOSPPCompYTD").Value) Then
                        objLocal.OSPPCompYTD = 0
                    Else
                        objLocal.OSPPCompYTD = .Fields("dblOSPPCompYTD").Value
                    End If

                    If IsDBNull(.Fields("dblASPPRecoveryYTD").Value) Then
                        objLocal.ASPPRecoveryYTD = 0
                    Else
                        objLocal.ASPPRecoveryYTD = .Fields("dblASPPRecoveryYTD").Value
                    End If

                    If IsDBNull(.Fields("dblASPPCompYTD").Value) Then
                        objLocal.ASPPCompYTD = 0
                    Else
                        objLocal.ASPPCompYTD = .Fields("dblASPPCompYTD").Value
                    End If

                    If IsDBNull(.Fields("dblSAPRecoveryYTD").Value) Then
                        objLocal.SAPRecoveryYTD = 0
                    Else
                        objLocal.SAPRecoveryYTD = .Fields("dblSAPRecoveryYTD").Value
                    End If

                    If IsDBNull(.Fields("dblSAPCompYTD").Value) Then
                        objLocal.SAPCompYTD = 0
                    Else
                        objLocal.SAPCompYTD = .Fields("dblSAPCompYTD").Value
                    End If

                    If IsDBNull(.Fields("dblCISDeductionsYTD").Value) Then
                        objLocal.CISDeductionsYTD = 0
                    Else
                        objLocal.CISDeductionsYTD = .Fields("dblCISDeductionsYTD").Value
                    End If

                    If IsDBNull(.Fields("dblNICHolidayYTD").Value) Then
                        objLocal.NICHolidayYTD = 0
                    Else
                        objLocal.NICHolidayYTD = .Fields("dblNICHolidayYTD").Value
                    End If

                    If IsDBNull(.Fields("strRTIStatus").Value) Then
                        objLocal.RTIStatus = ""
                    Else
                        objLocal.RTIStatus = .Fields("strRTIStatus").Value
                    End If

                    If IsDBNull(.Fields("strRTISubmissionType").Value) Then
                        objLocal.RTISubmissionType = ""
                    Else
                        objLocal.RTISubmissionType = .Fields("strRTISubmissionType").Value
                    End If

                    ' A NULL inactivity date becomes 1/1/1800, the only date placeholder in this
                    ' file.
                    If IsDBNull(.Fields("dtmEPSInactivityDate").Value) Then
                        objLocal.EPSInactivityDate = #1/1/1800#
                    Else
                        objLocal.EPSInactivityDate = .Fields("dtmEPSInactivityDate").Value
                    End If

                    If IsDBNull(.Fields("dblSHPPRecoveryYTD").Value) Then
                        objLocal.SHPPRecoveryYTD = 0
                    Else
                        objLocal.SHPPRecoveryYTD = .Fields("dblSHPPRecoveryYTD").Value
                    End If

                    If IsDBNull(.Fields("dblSHPPCompYTD").Value) Then
                        objLocal.SHPPCompYTD = 0
                    Else
                        objLocal.SHPPCompYTD = .Fields("dblSHPPCompYTD").Value
                    End If

                    ' Without MoveNext, EOF would never be reached and the loop would keep
                    ' refilling new items from the same row.
                    .MoveNext()

                End While

                objLocal = Nothing
                CopyRstToCollForReportEPSPayrollStatus = True

            Else
                ' The False return is the only sign of an empty result, because rcol still
                ' receives an empty collection below.
                CopyRstToCollForReportEPSPayrollStatus = False
            End If

        End With

        ' rcol is assigned on both paths, so after a normal return it is never Nothing.
        rcol = collLocal
        objLocal = Nothing
        collLocal = Nothing

        Exit Function

PROC_ERR:
        ' ADO error 3265 is raised when a named field is not in the recordset. Resume Next carries
        ' on with the following statement, so a missing column does not stop the copy.
        If Err.Number = 3265 Then
            Resume Next
        End If
        ' This comparison ignores case and uses the application title, while the Append functions
        ' compare the assembly name exactly.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL." & PROCEDURE_NAME
        End If
        Err.Raise(Err.Number, _
                Err.Source, _
                Err.Description)
    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : AppendReportMessageQueryParams
    '---------------------------------------------------------------------------------------
    Private Function AppendReportMessageQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjReportMessage As clsReportMessage) As Boolean
        ' Appends the message type, name and placeholder text of vobjReportMessage to rcmdTorteTec
        ' in that order and returns True. Any error is re-raised.
        Const PROCEDURE_NAME As String = "AppendReportMessageQueryParams"

        On Error GoTo PROC_ERR

        With rcmdTorteTec
            ' The lngPKReportMessage key that CopyRstToCollForReportMessage reads is not among the
            ' parameters sent here.
            .Parameters.Append(.CreateParameter("lngMessageTypeEnum:", adInteger, adParamInput, , vobjReportMessage.MessageTypeEnum))
            If vobjReportMessage.MessageName Is Nothing Then
                vobjReportMessage.MessageName = ""
            End If
            .Parameters.Append(.CreateParameter("strMessageName:", adVarChar, adParamInput, 50, vobjReportMessage.MessageName))
            If vobjReportMessage.MessageWithPlaceHolders Is Nothing Then
                vobjReportMessage.MessageWithPlaceHolders = ""
            End If
            ' The placeholder text is declared with a size of 5000, much larger than the 50 used
            ' for the message name.
            .Parameters.Append(.CreateParameter("strMessageWithPlaceHolders:", adVarChar, adParamInput, 5000, vobjReportMessage.MessageWithPlaceHolders))
        End With

        AppendReportMessageQueryParams = True

        Exit Function

PROC_ERR:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "clsQTACBL." & PROCEDURE_NAME
        End If
        Err.Raise(Err.Number, _
                Err.Source, _
                Err.Description)
    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : CopyRstToCollForReportMessage
    '---------------------------------------------------------------------------------------
    Private Function CopyRstToCollForReportMessage(ByRef rst As ADODB.Recordset, ByRef rcol As clsReportMessages) As Boolean
        ' Builds a new clsReportMessages with one item per row of rst, following the same pattern
        ' as the EPS copy. NULL numbers become -1 and NULL text becomes "".
        Const PROCEDURE_NAME As String = "CopyRstToCollForReportMessage"

        On Error GoTo PROC_ERR

        Dim collLocal As New clsReportMessages
        Dim objLocal As New clsReportMessage

        With rst
            If Not .BOF Then
                .MoveFirst()
                While Not .EOF

                    objLocal = collLocal.Add("")

                    ' A NULL key, or a key column that fails with error 3265, still leaves the
                    ' item in the collection, because Add has already stored it.
                    If IsDBNull(.Fields("lngPKReportMessage").Value) Then
                        objLocal.PKReportMessage = -1
                    Else
                        objLocal.PKReportMessage = .Fields("lngPKReportMessage").Value
                    End If

                    If IsDBNull(.Fields("lngMessageTypeEnum").Value) Then
                        objLocal.MessageTypeEnum = -1
                    Else
                        objLocal.MessageTypeEnum = .Fields("lngMessageTypeEnum").Value
                    End If

                    If IsDBNull(.Fields("strMessageName").Value) Then
                        objLocal.MessageName = ""
                    Else
                        objLocal.MessageName = .Fields("strMessageName").Value
                    End If

                    If IsDBNull(.Fields("strMessageWithPlaceHolders").Value) Then
                        objLocal.MessageWithPlaceHolders = ""
                    Else
                        objLocal.MessageWithPlaceHolders = .Fields("strMessageWithPlaceHolders").Value
                    End If

                    .MoveNext()

                End While

                objLocal = Nothing
                CopyRstToCollForReportMessage = True

            Else
                ' Zero rows return False, and rcol is still set to the empty collection below.
                CopyRstToCollForReportMessage = False
            End If

        End With

        rcol = collLocal
        objLocal = Nothing
        collLocal = Nothing

        Exit Function

PROC_ERR:
        ' The same missing-field rule as the EPS copy: error 3265 resumes at the next statement,
        ' and any other error is re-raised.
        If Err.Number = 3265 Then
            Resume Next
        End If
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL." & PROCEDURE_NAME
        End If
        Err.Raise(Err.Number, _
                Err.Source, _
                Err.Description)
    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : AppendReportMessageLinkQueryParams
    '---------------------------------------------------------------------------------------
    Private Function AppendReportMessageLinkQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjReportMessageLink As clsReportMessageLink) As Boolean
        ' Appends company, employee and user keys followed by the message text, then returns True.
        ' Unlike the other two Append functions, it sends the employee key.
        Const PROCEDURE_NAME As String = "AppendReportMessageLinkQueryParams"

        On Error GoTo PROC_ERR

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, , vobjReportMessageLink.FKCompany))
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, , vobjReportMessageLink.FKEmployee))
            .Parameters.Append(.CreateParameter("lngFKUser:", adInteger, adParamInput, , vobjReportMessageLink.FKUser))
            ' A Nothing message is written back as "", so the 5000-size varchar parameter below
            ' always receives a string.
            If vobjReportMessageLink.Message Is Nothing Then
                vobjReportMessageLink.Message = ""
            End If
            .Parameters.Append(.CreateParameter("strMessage:", adVarChar, adParamInput, 5000, vobjReportMessageLink.Message))
        End With

        ' Only reached when all four parameters were appended.
        AppendReportMessageLinkQueryParams = True

        Exit Function

PROC_ERR:
        ' Same source tagging as the other Append functions: only errors whose source is this
        ' assembly are renamed before being re-raised.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "clsQTACBL." & PROCEDURE_NAME
        End If
        Err.Raise(Err.Number, _
                Err.Source, _
                Err.Description)
    End Function

End Class
