' Records the outcome of a government submission (correlation ID, status and error text) against
' the stored records it covered. Four of the functions read comma-separated employee references
' from a companion text file beside the generated submission file. Each of those looks up the
' employee's P46, expat P46 or employee record and updates it, folding every update result into
' one success flag. The CIS verification variant also consults and then clears the shared
' CISEmpList, while the CIS monthly variant instead updates the company's end-of-year total row
' for the current tax period. Each returns the flag as text and reports trapped errors through
' DisplayErrorMessage.
Option Strict Off
Option Explicit On

Imports BRASAVEL

Imports System.Xml
Imports System.Web.HttpUtility
Imports VELRERIX
Partial Friend Class frmFBIMain
	Inherits System.Windows.Forms.Form
	
	
    ''' <summary>
    ''' Writes the correlation ID, status and error to the first expat P46 declaration found for
    ''' each listed employee. It returns "True" only if every attempted update succeeded; with
    ''' Option Strict Off the Boolean becomes the text "True" or "False", and after a trapped error
    ''' the result is left as Nothing.
    ''' </summary>
    Private Function UpdateP46ExPatStatus(ByVal vstrCorrId As String, ByVal vstrStatus As String, ByVal vstrErrMsg As String, ByVal vstrCompany As String) As String

        On Error GoTo L0
        Dim objP46ExPatDeclarations As VELRERIX.clsP46ExPatDeclarations
        Dim i As Integer
        Dim strInput As String
        Dim strRef As String
        Dim blnSuccess As Boolean = True
        ' The employee list sits beside the submission file: the last four characters of its name
        ' are dropped and "Emp List XML .txt" is appended, so "Sub.xml" becomes "SubEmp List XML
        ' .txt". If no such file exists, nothing is updated and True is returned.
        Dim strFileName As String = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, modEnums.qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)
        If System.IO.File.Exists(LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt") = True Then
            'open list of employees
            i = FreeFile
            FileOpen(i, LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt", OpenMode.Input)
            ' Only the first line is read, and it holds all the references separated by commas.
            strInput = LineInput(i)
            ' The loop ends only when strInput is empty, so it relies on GetNextStr removing each
            ' reference it returns from the front of strInput.
            Do While Len(strInput) <> 0
                ' A leading comma is dropped first so that ",12,34" yields "12" rather than an
                ' empty reference.
                If LeftString(strInput, 1) = "," Then strInput = RightString(strInput, Len(strInput) - 1)
                strRef = GetNextStr(strInput, ",")
                objP46ExPatDeclarations = New VELRERIX.clsP46ExPatDeclarations
                ' Non-numeric entries are skipped, and a numeric one too large for Integer makes
                ' CInt raise an error, which jumps to L0.
                If IsNumericNet(strRef) Then
                    If gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", CInt(strRef), objP46ExPatDeclarations, "") Then
                        ' Only the first declaration returned for the employee is updated.
                        objP46ExPatDeclarations(1).P46ExPatCorrelationID = vstrCorrId
                        objP46ExPatDeclarations(1).P46ExPatStatus = vstrStatus
                        objP46ExPatDeclarations(1).P46ExPatError = vstrErrMsg
                        ' blnSuccess stays False once any update has failed.
                        blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("P46ExPatDeclaration", objP46ExPatDeclarations(1)) And blnSuccess
                    End If
                End If
            Loop
            FileClose(i)
        End If
        objP46ExPatDeclarations = Nothing

        UpdateP46ExPatStatus = blnSuccess
        Exit Function

L0:
        With Err()
            .Source = "frmFBIMain.UpdateP46ExPatStatus"
            .Description = .Description & ", Line: " & Erl()
        End With
        DisplayErrorMessage(Err)
        ' i stays zero until FreeFile assigns a handle, so the file is closed only if it was
        ' opened before the error.
        If i <> 0 Then FileClose(i)

    End Function

    ''' <summary>
    ''' Follows the same flow as UpdateP46ExPatStatus but writes the employee's P46 declaration
    ''' fields.
    ''' </summary>
    Private Function UpdateP46Status(ByVal vstrCorrId As String, ByVal vstrStatus As String, ByVal vstrErrMsg As String, ByVal vstrCompany As String) As String

        On Error GoTo L0
        Dim objP46Declarations As VELRERIX.clsP46Declarations
        Dim i As Integer
        Dim strInput As String
        Dim strRef As String
        Dim blnSuccess As Boolean = True
        Dim strFileName As String = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, modEnums.qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)
        If System.IO.File.Exists(LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt") = True Then
            'open list of employees
            i = FreeFile
            FileOpen(i, LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt", OpenMode.Input)
            strInput = LineInput(i)
            Do While Len(strInput) <> 0
                If LeftString(strInput, 1) = "," Then strInput = RightString(strInput, Len(strInput) - 1)
                strRef = GetNextStr(strInput, ",")
                objP46Declarations = New VELRERIX.clsP46Declarations
                If IsNumericNet(strRef) Then
                    If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", CInt(strRef), objP46Declarations, "") Then
                        objP46Declarations(1).P46CorrelationID = vstrCorrId
                        objP46Declarations(1).P46Status = vstrStatus
                        objP46Declarations(1).P46Error = vstrErrMsg
                        ' And does not short-circuit, so each update still runs after an earlier
                        ' one has failed; the flag only remembers the failure.
                        blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", objP46Declarations(1)) And blnSuccess
                    End If
                End If
            Loop
            FileClose(i)
        End If
        objP46Declarations = Nothing

        UpdateP46Status = blnSuccess
        Exit Function

L0:
        With Err()
            .Source = "frmFBIMain.UpdateP46Status"
            .Description = .Description & ", Line: " & Erl()
        End With
        DisplayErrorMessage(Err)
        If i <> 0 Then FileClose(i)

    End Function

    ''' <summary>
    ''' Follows the same flow, but selects the employee record itself by its key and writes its P451
    ''' fields, rather than finding a declaration through the employee foreign key.
    ''' </summary>
    Private Function UpdateP451Status(ByVal vstrCorrId As String, ByVal vstrStatus As String, ByVal vstrErrMsg As String, ByVal vstrCompany As String) As String

        On Error GoTo L0
        Dim objEmployees As VELRERIX.clsEmployees
        Dim i As Integer
        Dim strInput As String
        Dim strRef As String
        Dim blnSuccess As Boolean = True
        Dim strFileName As String = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, modEnums.qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)

        If System.IO.File.Exists(LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt") = True Then
            'open list of employees
            i = FreeFile
            FileOpen(i, LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt", OpenMode.Input)
            strInput = LineInput(i)
            Do While Len(strInput) <> 0
                If LeftString(strInput, 1) = "," Then strInput = RightString(strInput, Len(strInput) - 1)
                strRef = GetNextStr(strInput, ",")
                objEmployees = New VELRERIX.clsEmployees
                If IsNumericNet(strRef) Then
                    If gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(strRef), objEmployees) Then
                        objEmployees(1).P451CorrelationID = vstrCorrId
                        objEmployees(1).P451Status = vstrStatus
                        objEmployees(1).P451Error = vstrErrMsg
                        blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployees(1)) And blnSuccess
                    End If
                End If
            Loop
            FileClose(i)
        End If

        objEmployees = Nothing

        UpdateP451Status = blnSuccess

        Exit Function

L0:
        With Err()
            .Source = "frmFBIMain.UpdateP451Status"
            .Description = .Description & ", Line: " & Erl()
        End With
        DisplayErrorMessage(Err)
        If i <> 0 Then FileClose(i)

    End Function

    ''' <summary>
    ''' Follows the same flow for the employee's CIS verification fields, with one override for
    ''' employees listed in CISEmpList.
    ''' </summary>
    Private Function UpdateCISVerificationStatus(ByVal vstrCorrId As String, ByVal vstrStatus As String, ByVal vstrErrMsg As String, ByVal vstrCompany As String) As String

        On Error GoTo L0
        Dim objEmployees As VELRERIX.clsEmployees
        Dim i As Integer
        Dim strInput As String
        Dim strRef As String
        Dim blnSuccess As Boolean = True
        Dim strFileName As String = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, modEnums.qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)

        If System.IO.File.Exists(LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt") = True Then
            'open list of employees
            i = FreeFile
            FileOpen(i, LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt", OpenMode.Input)
            strInput = LineInput(i)
            Do While Len(strInput) <> 0
                If LeftString(strInput, 1) = "," Then strInput = RightString(strInput, Len(strInput) - 1)
                strRef = GetNextStr(strInput, ",")
                objEmployees = New VELRERIX.clsEmployees
                If IsNumericNet(strRef) Then
                    If gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(strRef), objEmployees) Then
                        ' The given values are written when the employee is absent from CISEmpList
                        ' or the status is not "S". For status "S" with the employee present in
                        ' the list, the record is saved as "F" with a fixed error instead, so a
                        ' reported success still shows as failed.
                        If InStr(gobjGlobalData.CISEmpList, strRef) = 0 Or vstrStatus <> "S" Then
                            objEmployees(1).CISCorrelationID = vstrCorrId
                            objEmployees(1).CISStatus = vstrStatus
                            objEmployees(1).CISError = vstrErrMsg
                        Else
                            objEmployees(1).CISCorrelationID = vstrCorrId
                            objEmployees(1).CISStatus = "F" ' The record is good but the system could not update the tax treatment
                            objEmployees(1).CISError = "Tax treatment not updated"
                        End If
                        blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployees(1)) And blnSuccess
                    End If
                End If
            Loop
            FileClose(i)
            ' The list is cleared only after a file has been processed, so it is kept when no
            ' employee list file exists or when an error jumps to L0.
            gobjGlobalData.CISEmpList = ""
        End If

        objEmployees = Nothing

        UpdateCISVerificationStatus = blnSuccess

        Exit Function

L0:
        With Err()
            .Source = "frmFBIMain.UpdateCISVerificationStatus"
            .Description = .Description & ", Line: " & Erl()
        End With
        DisplayErrorMessage(Err)
        If i <> 0 Then FileClose(i)

    End Function

    ''' <summary>
    ''' Updates the CIS monthly return fields on the company's end-of-year total rows whose month
    ''' number matches the current tax period end; no employee list is read.
    ''' </summary>
    Private Function UpdateCISMonthlyStatus(ByVal vstrCorrId As String, ByVal vstrStatus As String, ByVal vstrErrMsg As String, ByVal vstrCompany As String) As String

        On Error GoTo L0
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objEOYTotals As VELRERIX.clsEoytotals
        Dim i As Integer, intMnthNum As Integer
        Dim objEOYTotal As VELRERIX.clsEOYTotal
        Dim blnSuccess As Boolean = True
        Dim strFileName As String = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, modEnums.qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)
        objEOYTotals = New clsEoytotals
        ' Rows are selected through the company key mlngPKCompany, and when the select fails
        ' nothing is updated and True is returned.
        If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", mlngPKCompany, objEOYTotals, "") Then
            ' TaxPeriodEnd is converted to a month number, so "5" gives 5, which is compared with
            ' each row's MonthNumber.
            intMnthNum = CInt(gobjGlobalData.TaxPeriodEnd)
            ' Entries 1 to 12 are checked and every matching row is updated, so duplicate month
            ' rows would all receive the same values.
            For i = 1 To 12
                If objEOYTotals(i).MonthNumber = intMnthNum Then
                    objEOYTotals(i).CISMRCorrelationID = vstrCorrId
                    objEOYTotals(i).CISMRStatus = vstrStatus
                    objEOYTotals(i).CISMRError = vstrErrMsg
                    blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(i)) And blnSuccess
                End If
            Next
        End If

        objEmployees = Nothing
        objEOYTotals = Nothing
        objEOYTotal = Nothing

        UpdateCISMonthlyStatus = blnSuccess

        Exit Function

L0:
        With Err()
            .Source = "frmFBIMain.UpdateCISMonthlyStatus"
            .Description = .Description & ", Line: " & Erl()
        End With
        ' No file is opened here, so the handler only reports the error.
        DisplayErrorMessage(Err)

    End Function


End Class
