' Copies the rows of an ADODB recordset into typed collection objects, one method for employee
' addition and deduction rows and one for employee AEO rows. Each method moves to the first row,
' walks to the end, adds one collection item per row and fills its properties from named fields.
' Database nulls become fixed defaults: -1 for keys, 0 for amounts, False for flags, empty text,
' and 1 January 1800 for dates. The filled collection goes back through the ByRef argument, and
' the Boolean result tells the caller whether there was a first row to read.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Builds a new clsEmployeeAdditionDeductions and hands it to the caller in rcol, replacing
    ''' whatever rcol held before. It returns True once every row has been copied, and False when
    ''' the recordset starts at BOF. Any error other than a missing field is raised again to the
    ''' caller.
    ''' </summary>
    Private Function CopyRstToCollForEmployeeAdditionDeduction(ByRef rst As ADODB.Recordset, ByRef rcol As clsEmployeeAdditionDeductions) As Boolean

        On Error GoTo CataStr

        Dim cMyCol As New clsEmployeeAdditionDeductions
        Dim cMyCE As New clsEmployeeAdditionDeduction

        With rst
            ' An empty recordset has BOF set, so it takes the Else branch. No field is read, and
            ' the caller still receives a new, empty collection.
            If .BOF = False Then
                ' Reading starts from the first row, whatever position the caller left the cursor
                ' in.
                .MoveFirst()

                Do While Not .EOF
                    ' Each row gets its own item from the collection's Add, and every property
                    ' below is set on that item.
                    cMyCE = cMyCol.Add("")
                    ' For example, a row with a null lngPKEmployeeAdditionDeduction and a dblValue
                    ' of 12.5 yields an item with PKEmployeeAdditionDeduction = -1 and Value =
                    ' 12.5.
                    If IsDBNull(.Fields("lngPKEmployeeAdditionDeduction").Value) Then
                        cMyCE.PKEmployeeAdditionDeduction = -1
                    Else
                        cMyCE.PKEmployeeAdditionDeduction = .Fields("lngPKEmployeeAdditionDeduction").Value
                    End If

                    If IsDBNull(.Fields("lngFKAdditionDeduction").Value) Then
                        cMyCE.FKAdditionDeduction = -1
                    Else
                        cMyCE.FKAdditionDeduction = .Fields("lngFKAdditionDeduction").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        cMyCE.FKEmployee = -1
                    Else
                        cMyCE.FKEmployee = .Fields("lngFKEmployee").Value
                    End If

                    ' Flag fields default to False when null, so a null flag reads the same as one
                    ' stored as false.
                    If IsDBNull(.Fields("blnHours").Value) Then
                        cMyCE.Hours = False
                    Else
                        cMyCE.Hours = .Fields("blnHours").Value
                    End If

                    If IsDBNull(.Fields("dblValue").Value) Then
                        cMyCE.Value = 0
                    Else
                        cMyCE.Value = .Fields("dblValue").Value
                    End If

                    If IsDBNull(.Fields("dblLoanAmount").Value) Then
                        cMyCE.LoanAmount = 0
                    Else
                        cMyCE.LoanAmount = .Fields("dblLoanAmount").Value
                    End If

                    If IsDBNull(.Fields("dblBFLoanAmount").Value) Then
                        cMyCE.BFLoanAmount = 0
                    Else
                        cMyCE.BFLoanAmount = .Fields("dblBFLoanAmount").Value
                    End If

                    If IsDBNull(.Fields("dblLoanDeduction").Value) Then
                        cMyCE.LoanDeduction = 0
                    Else
                        cMyCE.LoanDeduction = .Fields("dblLoanDeduction").Value
                    End If

                    If IsDBNull(.Fields("dblBFLoanDeduction").Value) Then
                        cMyCE.BFLoanDeduction = 0
                    Else
                        cMyCE.BFLoanDeduction = .Fields("dblBFLoanDeduction").Value
                    End If

                    ' A null start date becomes 1 January 1800. Code reading RBStartDate must
                    ' compare against that date rather than test for Nothing.
                    If IsDBNull(.Fields("dtmRBStartDate").Value) Then
                        cMyCE.RBStartDate = #1/1/1800#
                    Else
                        cMyCE.RBStartDate = .Fields("dtmRBStartDate").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUPaymentMethod").Value) Then
                        cMyCE.FKLUPaymentMethod = -1
                    Else
                        cMyCE.FKLUPaymentMethod = .Fields("lngFKLUPaymentMethod").Value
                    End If

                    If IsDBNull(.Fields("lngFKBankAccount").Value) Then
                        cMyCE.FKBankAccount = -1
                    Else
                        cMyCE.FKBankAccount = .Fields("lngFKBankAccount").Value
                    End If

                    If IsDBNull(.Fields("blnCISDedn").Value) Then
                        cMyCE.CISDedn = False
                    Else
                        cMyCE.CISDedn = .Fields("blnCISDedn").Value
                    End If

                    If IsDBNull(.Fields("lngFKCustomer").Value) Then
                        cMyCE.FKCustomer = -1
                    Else
                        cMyCE.FKCustomer = .Fields("lngFKCustomer").Value
                    End If

                    If IsDBNull(.Fields("lngFKBillingRate").Value) Then
                        cMyCE.FKBillingRate = -1
                    Else
                        cMyCE.FKBillingRate = .Fields("lngFKBillingRate").Value
                    End If

                    If IsDBNull(.Fields("strPayandBillRef").Value) Then
                        cMyCE.PayandBillRef = ""
                    Else
                        cMyCE.PayandBillRef = .Fields("strPayandBillRef").Value
                    End If

                    If IsDBNull(.Fields("blnUmbrellaExp").Value) Then
                        cMyCE.UmbrellaExp = False
                    Else
                        cMyCE.UmbrellaExp = .Fields("blnUmbrellaExp").Value
                    End If

                    If IsDBNull(.Fields("dblRate").Value) Then
                        cMyCE.Rate = 0
                    Else
                        cMyCE.Rate = .Fields("dblRate").Value
                    End If

                    If IsDBNull(.Fields("lngFKGeneralLedger").Value) Then
                        cMyCE.FKGeneralLedger = -1
                    Else
                        cMyCE.FKGeneralLedger = .Fields("lngFKGeneralLedger").Value
                    End If

                    If IsDBNull(.Fields("lngFKDepartment").Value) Then
                        cMyCE.FKDepartment = -1
                    Else
                        cMyCE.FKDepartment = .Fields("lngFKDepartment").Value
                    End If

                    ' Without this step the row never advances and the loop never reaches EOF.
                    .MoveNext()
                Loop

                cMyCE = Nothing
                CopyRstToCollForEmployeeAdditionDeduction = True

            Else
                CopyRstToCollForEmployeeAdditionDeduction = False

            End If

        End With

        ' rcol takes the reference to the filled collection. Setting cMyCol to Nothing afterwards
        ' clears only the local variable, so the caller's collection is unaffected.
        rcol = cMyCol

        cMyCE = Nothing
        cMyCol = Nothing

        Exit Function
CataStr:

        With Err
            ' Error 3265 is the ADO code for a field name not found in the recordset. Resuming at
            ' the next statement lets the copy carry on when a column is absent from the query
            ' instead of abandoning the rows.
            If Err.Number = 3265 Then
                Resume Next
            End If

            'this handles getting the assembly name
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForEmployeeAdditionDeduction"
            End If

            ' The error is passed to the caller with its original number and description, after
            ' any change to Source.
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


    ''' <summary>
    ''' Works the same way as the addition and deduction copy, but fills clsEmployeeAEO items in a
    ''' clsEmployeeAEOs collection from the AEO fields. Nulls get the same defaults, and the result
    ''' again reports whether there was a first row.
    ''' </summary>
    Private Function CopyRstToCollForEmployeeAEO(ByRef rst As ADODB.Recordset, ByRef rcol As clsEmployeeAEOs) As Boolean

        On Error GoTo CataStr

        Dim cMyCol As New clsEmployeeAEOs
        Dim cMyCE As New clsEmployeeAEO

        With rst
            ' As above, a recordset at BOF copies nothing, returns False and still gives rcol a
            ' new, empty collection.
            If .BOF = False Then
                .MoveFirst()

                Do While Not .EOF
                    ' One clsEmployeeAEO is added per row and is then filled field by field.
                    cMyCE = cMyCol.Add("")
                    If IsDBNull(.Fields("lngPKEmployeeAEO").Value) Then
                        cMyCE.PKEmployeeAEO = -1
                    Else
                        cMyCE.PKEmployeeAEO = .Fields("lngPKEmployeeAEO").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        cMyCE.FKEmployee = -1
                    Else
                        cMyCE.FKEmployee = .Fields("lngFKEmployee").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUAEO").Value) Then
                        cMyCE.FKLUAEO = -1
                    Else
                        cMyCE.FKLUAEO = .Fields("lngFKLUAEO").Value
                    End If

                    If IsDBNull(.Fields("dblValue").Value) Then
                        cMyCE.Value = 0
                    Else
                        cMyCE.Value = .Fields("dblValue").Value
                    End If

                    If IsDBNull(.Fields("dblLoanAmount").Value) Then
                        cMyCE.LoanAmount = 0
                    Else
                        cMyCE.LoanAmount = .Fields("dblLoanAmount").Value
                    End If

                    If IsDBNull(.Fields("dblBFLoanAmount").Value) Then
                        cMyCE.BFLoanAmount = 0
                    Else
                        cMyCE.BFLoanAmount = .Fields("dblBFLoanAmount").Value
                    End If

                    If IsDBNull(.Fields("dblLoanDeduction").Value) Then
                        cMyCE.LoanDeduction = 0
                    Else
                        cMyCE.LoanDeduction = .Fields("dblLoanDeduction").Value
                    End If

                    If IsDBNull(.Fields("dblBFLoanDeduction").Value) Then
                        cMyCE.BFLoanDeduction = 0
                    Else
                        cMyCE.BFLoanDeduction = .Fields("dblBFLoanDeduction").Value
                    End If

                    If IsDBNull(.Fields("dtmRBStartDate").Value) Then
                        cMyCE.RBStartDate = #1/1/1800#
                    Else
                        cMyCE.RBStartDate = .Fields("dtmRBStartDate").Value
                    End If

                    If IsDBNull(.Fields("strAEOReferenceNumber").Value) Then
                        cMyCE.AEOReferenceNumber = ""
                    Else
                        cMyCE.AEOReferenceNumber = .Fields("strAEOReferenceNumber").Value
                    End If

                    ' The issue, received and finish dates all use the 1 January 1800 default. A
                    ' null FinishDate therefore reads as a date long past, not as an open order.
                    If IsDBNull(.Fields("dtmAEODateOfIssue").Value) Then
                        cMyCE.AEODateOfIssue = #1/1/1800#
                    Else
                        cMyCE.AEODateOfIssue = .Fields("dtmAEODateOfIssue").Value
                    End If

                    If IsDBNull(.Fields("dtmAEODateReceived").Value) Then
                        cMyCE.AEODateReceived = #1/1/1800#
                    Else
                        cMyCE.AEODateReceived = .Fields("dtmAEODateReceived").Value
                    End If

                    If IsDBNull(.Fields("dtmFinishDate").Value) Then
                        cMyCE.FinishDate = #1/1/1800#
                    Else
                        cMyCE.FinishDate = .Fields("dtmFinishDate").Value
                    End If

                    ' The field and property name AOEIssuingBodyReference differs in letter order
                    ' from the other AEO names and must be matched exactly as written here.
                    If IsDBNull(.Fields("strAOEIssuingBodyReference").Value) Then
                        cMyCE.AOEIssuingBodyReference = ""
                    Else
                        cMyCE.AOEIssuingBodyReference = .Fields("strAOEIssuingBodyReference").Value
                    End If

                    If IsDBNull(.Fields("blnAEOApplyAdminCharge").Value) Then
                        cMyCE.AEOApplyAdminCharge = False
                    Else
                        cMyCE.AEOApplyAdminCharge = .Fields("blnAEOApplyAdminCharge").Value
                    End If

                    If IsDBNull(.Fields("dblProtectedEarnings").Value) Then
                        cMyCE.ProtectedEarnings = 0
                    Else
                        cMyCE.ProtectedEarnings = .Fields("dblProtectedEarnings").Value
                    End If

                    ' A null PaymentsFinished reads as False, the same as a stored false.
                    If IsDBNull(.Fields("blnPaymentsFinished").Value) Then
                        cMyCE.PaymentsFinished = False
                    Else
                        cMyCE.PaymentsFinished = .Fields("blnPaymentsFinished").Value
                    End If

                    If IsDBNull(.Fields("blnCAOEARequired").Value) Then
                        cMyCE.CAOEARequired = False
                    Else
                        cMyCE.CAOEARequired = .Fields("blnCAOEARequired").Value
                    End If

                    ' Advancing here is what lets the Do While loop reach EOF.
                    .MoveNext()

                Loop

                cMyCE = Nothing
                ' True is only set after the loop has walked to EOF, unless a skipped 3265 error
                ' let the copy carry on.
                CopyRstToCollForEmployeeAEO = True

            Else
                CopyRstToCollForEmployeeAEO = False

            End If

        End With

        rcol = cMyCol

        cMyCE = Nothing
        cMyCol = Nothing

        Exit Function
CataStr:

        With Err
            ' As in the method above, a missing field name raises 3265 and execution resumes at
            ' the next statement.
            If Err.Number = 3265 Then
                Resume Next
            End If

            'this handles getting the assembly name
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForEmployeeAEO"
            End If

            ' Errors other than 3265 leave the method here without assigning rcol, so the caller's
            ' collection keeps its earlier value.
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

End Class
