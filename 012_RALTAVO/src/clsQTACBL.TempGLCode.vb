' Moves temporary GL code records between clsTempGLCode objects and ADODB. One method appends the
' object's values to a caller's Command as input parameters. The order of its Append calls fixes
' the parameter order. The other method walks a Recordset from its first row and fills a new
' clsTempGLCodes collection, one item per row, with defaults in place of database nulls. Both
' methods send any error to a handler that re-raises it, so a caller sees either success or an
' error.
Option Strict Off
Option Explicit On

Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Imports TALMEVIK1617DAEOY
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Appends 17 input parameters to the caller's command: three integer keys, twelve strings and
    ''' two doubles. PKTempGLCode is not among them. Every error is re-raised, so a caller gets True
    ''' or an error, never a False return.
    ''' </summary>
    Private Function AppendTempGLCodeQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjTempGLCode As clsTempGLCode) As Boolean
        On Error GoTo ErrHandler
        AppendTempGLCodeQueryParams = False
        With rcmdTorteTec
            ' Size 0 is passed for the integer and double parameters because ADO uses the size
            ' only for variable-length types such as adVarChar.
            .Parameters.Append(.CreateParameter("lngFKDivision:", adInteger, adParamInput, 0, vobjTempGLCode.FKDivision))
            .Parameters.Append(.CreateParameter("lngFKDepartment:", adInteger, adParamInput, 0, vobjTempGLCode.FKDepartment))
            .Parameters.Append(.CreateParameter("lngFKLocation:", adInteger, adParamInput, 0, vobjTempGLCode.FKLocation))
            ' vobjTempGLCode is an object reference, so this empty-string default is written back
            ' to the caller's object. After the call, none of its twelve string properties is
            ' Nothing.
            If vobjTempGLCode.GLTypeEvent Is Nothing Then
                vobjTempGLCode.GLTypeEvent = ""
            End If
            ' The declared adVarChar sizes differ per field: 50 here, 40 for the three names, 20
            ' for GLCode, 10 for TaxYear and PayPeriod, 12 for PayFrequency and 100 for
            ' Description.
            .Parameters.Append(.CreateParameter("strGLTypeEvent:", adVarChar, adParamInput, 50, vobjTempGLCode.GLTypeEvent))
            If vobjTempGLCode.DepartmentName Is Nothing Then
                vobjTempGLCode.DepartmentName = ""
            End If
            .Parameters.Append(.CreateParameter("strDepartmentName:", adVarChar, adParamInput, 40, vobjTempGLCode.DepartmentName))
            If vobjTempGLCode.DivisionName Is Nothing Then
                vobjTempGLCode.DivisionName = ""
            End If
            .Parameters.Append(.CreateParameter("strDivisionName:", adVarChar, adParamInput, 40, vobjTempGLCode.DivisionName))
            If vobjTempGLCode.LocationName Is Nothing Then
                vobjTempGLCode.LocationName = ""
            End If
            .Parameters.Append(.CreateParameter("strLocationName:", adVarChar, adParamInput, 40, vobjTempGLCode.LocationName))
            If vobjTempGLCode.GLCode Is Nothing Then
                vobjTempGLCode.GLCode = ""
            End If
            .Parameters.Append(.CreateParameter("strGLCode:", adVarChar, adParamInput, 20, vobjTempGLCode.GLCode))
            If vobjTempGLCode.CompanyName Is Nothing Then
                vobjTempGLCode.CompanyName = ""
            End If
            .Parameters.Append(.CreateParameter("strCompanyName:", adVarChar, adParamInput, 50, vobjTempGLCode.CompanyName))
            If vobjTempGLCode.TaxYear Is Nothing Then
                vobjTempGLCode.TaxYear = ""
            End If
            .Parameters.Append(.CreateParameter("strTaxYear:", adVarChar, adParamInput, 10, vobjTempGLCode.TaxYear))
            ' Amount is passed as a double without any null check, like Hours further down.
            .Parameters.Append(.CreateParameter("dblAmount:", adDouble, adParamInput, 0, vobjTempGLCode.Amount))
            If vobjTempGLCode.PayFrequency Is Nothing Then
                vobjTempGLCode.PayFrequency = ""
            End If
            .Parameters.Append(.CreateParameter("strPayFrequency:", adVarChar, adParamInput, 12, vobjTempGLCode.PayFrequency))
            If vobjTempGLCode.PayPeriod Is Nothing Then
                vobjTempGLCode.PayPeriod = ""
            End If
            .Parameters.Append(.CreateParameter("strPayPeriod:", adVarChar, adParamInput, 10, vobjTempGLCode.PayPeriod))
            If vobjTempGLCode.Description Is Nothing Then
                vobjTempGLCode.Description = ""
            End If
            .Parameters.Append(.CreateParameter("strDescription:", adVarChar, adParamInput, 100, vobjTempGLCode.Description))
            If vobjTempGLCode.GLCodeEvent Is Nothing Then
                vobjTempGLCode.GLCodeEvent = ""
            End If
            .Parameters.Append(.CreateParameter("strGLCodeEvent:", adVarChar, adParamInput, 50, vobjTempGLCode.GLCodeEvent))
            ' Hours sits between GLCodeEvent and FullGLCode. Moving an Append call shifts every
            ' later parameter by one position.
            .Parameters.Append(.CreateParameter("dblHours:", adDouble, adParamInput, 0, vobjTempGLCode.Hours))
            If vobjTempGLCode.FullGLCode Is Nothing Then
                vobjTempGLCode.FullGLCode = ""
            End If
            ' FullGLCode is the last parameter, so the command receives 17 values in total.
            .Parameters.Append(.CreateParameter("strFullGLCode:", adVarChar, adParamInput, 50, vobjTempGLCode.FullGLCode))
        End With
        AppendTempGLCodeQueryParams = True
        Exit Function

ErrHandler:
        With Err
            ' Only an error whose source is still this assembly's name is relabelled with the
            ' class and method. A source already set deeper down passes through unchanged.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL." & "AppendTempGLCodeQueryParams"
            End If
            ' Re-raising keeps the original number and description, so callers can still test
            ' Err.Number.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Builds a new collection from every row of rst and assigns it to rcol. It returns True when
    ''' the recordset had rows and False when it was empty. In the empty case rcol still receives an
    ''' empty collection, not Nothing.
    ''' </summary>
    Private Function CopyRstToCollForTempGLCode(ByRef rst As Recordset, ByRef rcol As clsTempGLCodes) As Boolean
        On Error GoTo ErrHandler
        Dim mcolTempGLCodes As clsTempGLCodes
        Dim blnResult As Boolean
        Dim mobjTempGLCode As clsTempGLCode

        mcolTempGLCodes = New clsTempGLCodes
        mobjTempGLCode = New clsTempGLCode

        With rst
            ' An empty recordset has BOF set, so no rows are read and the result stays False.
            If Not .BOF Then
                ' MoveFirst rewinds the cursor, so rows are copied from the first one even if the
                ' caller had already moved through the recordset.
                .MoveFirst()
                Do While Not .EOF
                    ' Each pass asks the collection for a fresh item and then fills that item
                    ' field by field from the current row.
                    mobjTempGLCode = mcolTempGLCodes.Add("")
                    ' Null integer keys become -1. For example, a row with a null lngFKLocation
                    ' gives FKLocation = -1, while a stored 7 stays 7.
                    If IsDBNull(.Fields("lngPKTempGLCode").Value) Then
                        mobjTempGLCode.PKTempGLCode = -1
                    Else
                        mobjTempGLCode.PKTempGLCode = .Fields("lngPKTempGLCode").Value
                    End If
                    If IsDBNull(.Fields("lngFKDivision").Value) Then
                        mobjTempGLCode.FKDivision = -1
                    Else
                        mobjTempGLCode.FKDivision = .Fields("lngFKDivision").Value
                    End If
                    If IsDBNull(.Fields("lngFKDepartment").Value) Then
                        mobjTempGLCode.FKDepartment = -1
                    Else
                        mobjTempGLCode.FKDepartment = .Fields("lngFKDepartment").Value
                    End If
                    If IsDBNull(.Fields("lngFKLocation").Value) Then
                        mobjTempGLCode.FKLocation = -1
                    Else
                        mobjTempGLCode.FKLocation = .Fields("lngFKLocation").Value
                    End If
                    ' Null string columns become "", so a string property is never Nothing after
                    ' the copy. This matches the defaults AppendTempGLCodeQueryParams applies.
                    If IsDBNull(.Fields("strGLTypeEvent").Value) Then
                        mobjTempGLCode.GLTypeEvent = ""
                    Else
                        mobjTempGLCode.GLTypeEvent = .Fields("strGLTypeEvent").Value
                    End If
                    If IsDBNull(.Fields("strDepartmentName").Value) Then
                        mobjTempGLCode.DepartmentName = ""
                    Else
                        mobjTempGLCode.DepartmentName = .Fields("strDepartmentName").Value
                    End If
                    If IsDBNull(.Fields("strDivisionName").Value) Then
                        mobjTempGLCode.DivisionName = ""
                    Else
                        mobjTempGLCode.DivisionName = .Fields("strDivisionName").Value
                    End If
                    If IsDBNull(.Fields("strLocationName").Value) Then
                        mobjTempGLCode.LocationName = ""
                    Else
                        mobjTempGLCode.LocationName = .Fields("strLocationName").Value
                    End If
                    If IsDBNull(.Fields("strGLCode").Value) Then
                        mobjTempGLCode.GLCode = ""
                    Else
                        mobjTempGLCode.GLCode = .Fields("strGLCode").Value
                    End If
                    If IsDBNull(.Fields("strCompanyName").Value) Then
                        mobjTempGLCode.CompanyName = ""
                    Else
                        mobjTempGLCode.CompanyName = .Fields("strCompanyName").Value
                    End If
                    If IsDBNull(.Fields("strTaxYear").Value) Then
                        mobjTempGLCode.TaxYear = ""
                    Else
                        mobjTempGLCode.TaxYear = .Fields("strTaxYear").Value
                    End If
                    ' A null amount becomes 0, so a missing amount cannot be told apart from a
                    ' stored zero once it is in the object.
                    If IsDBNull(.Fields("dblAmount").Value) Then
                        mobjTempGLCode.Amount = 0
                    Else
                        mobjTempGLCode.Amount = .Fields("dblAmount").Value
                    End If
                    If IsDBNull(.Fields("strPayFrequency").Value) Then
                        mobjTempGLCode.PayFrequency = ""
                    Else
                        mobjTempGLCode.PayFrequency = .Fields("strPayFrequency").Value
                    End If
                    If IsDBNull(.Fields("strPayPeriod").Value) Then
                        mobjTempGLCode.PayPeriod = ""
                    Else
                        mobjTempGLCode.PayPeriod = .Fields("strPayPeriod").Value
                    End If
                    If IsDBNull(.Fields("strDescription").Value) Then
                        mobjTempGLCode.Description = ""
                    Else
                        mobjTempGLCode.Description = .Fields("strDescription").Value
                    End If
                    If IsDBNull(.Fields("strGLCodeEvent").Value) Then
                        mobjTempGLCode.GLCodeEvent = ""
                    Else
                        mobjTempGLCode.GLCodeEvent = .Fields("strGLCodeEvent").Value
                    End If
                    ' Hours gets the same null-to-zero default as Amount.
                    If IsDBNull(.Fields("dblHours").Value) Then
                        mobjTempGLCode.Hours = 0
                    Else
                        mobjTempGLCode.Hours = .Fields("dblHours").Value
                    End If
                    If IsDBNull(.Fields("strFullGLCode").Value) Then
                        mobjTempGLCode.FullGLCode = ""
                    Else
                        mobjTempGLCode.FullGLCode = .Fields("strFullGLCode").Value
                    End If

                    ' Without MoveNext, EOF would never become true and the loop would not end.
                    .MoveNext()
                Loop
                mobjTempGLCode = Nothing
                blnResult = True
            Else
                blnResult = False
            End If
        End With
        ' rcol is assigned after both branches, so the caller's variable is replaced even when the
        ' result is False.
        rcol = mcolTempGLCodes
        mobjTempGLCode = Nothing
        mcolTempGLCodes = Nothing
        CopyRstToCollForTempGLCode = blnResult
        Exit Function
ErrHandler:
        With Err
            ' ADO raises 3265 when a field name is not in the recordset. Resume Next carries on
            ' with the statement after the failing one, so a missing column does not stop the copy
            ' of the other fields or rows.
            If Err.Number = 3265 Then 'not found in item collection
                Resume Next
            End If
            ' The source is compared with the application title, ignoring case.
            ' AppendTempGLCodeQueryParams compares with the assembly name and does respect case.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL." & "CopyRstToCollForTempGLCode"
            End If
            ' Every error other than 3265 leaves the method here with its number and description
            ' kept, and rcol is not assigned.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
