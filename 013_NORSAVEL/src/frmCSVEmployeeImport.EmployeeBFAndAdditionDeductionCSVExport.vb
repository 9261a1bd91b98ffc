Option Strict Off
Option Explicit On

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Writes one CSV row per employee with year-to-date pay, tax and statutory figures, each
    ''' formed as the current figure plus its brought-forward (BF) figure. The rows come from the
    ''' current company in gobjGlobalData. Returns what PrintVPRecord returns, and True when there
    ''' are no rows.
    ''' </summary>
    Private Function EmployeeBFCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean
        Dim lngRecordCount As Integer
        On Error GoTo ErrLabel
        Dim dblNET As Double
        Dim dblRound As Double
        Dim dblTax As Double
        Dim dblTaxGrs As Double
        Dim dblSSP As Double
        Dim dblSMP As Double
        Dim dblSAP As Double
        Dim dblOSPP As Double
        Dim dblWFTC As Double
        Dim strFileTextEmployeeBF As String
        Dim tempExportText As String = ""
        Dim dblSLn As Double
        Dim dblSharedPL As Double
        Dim tempPrintVariable As String
        Dim rsEmployee As ADODB.Recordset
        Dim blnEmployeeBFCSVExport As Boolean
        blnEmployeeBFCSVExport = True
        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        rsEmployee = New ADODB.Recordset
        BuildrstEmployeeBF(rsEmployee, gobjGlobalData.CurrentCompany.PKCompany)

        ' The header has 21 columns, and each row appends its values in this same order, so a
        ' column added or moved here must be moved in the row text too.
        strFileTextEmployeeBF = "StaffNo,TaxWM,GP,TaxGrs,Tax,NetPay,Round,SSP,SMP,SMPReclaim,SAP,SAPReclaim,OSPP,OSPPReclaim,Sloan,WFTC,HolidayCreditsAccrued,HolidayCreditsTaken,HolidayCreditsGPPerc,SharedPL,SharedPLReclaim" & vbNewLine
        'UPGRADE_WARNING: Couldn't resolve default property of object rsEmployee.RecordCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
        If rsEmployee.RecordCount > 0 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object rsEmployee.EOF. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
            Do While rsEmployee.EOF = False
                'UPGRADE_WARNING: Couldn't resolve default property of object lngRecordCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                If lngRecordCount <> 0 Then
                    ' A line break goes before every row except the first, so the file has no
                    ' trailing line break. The header text supplies the break after the header.
                    tempExportText = tempExportText & vbNewLine
                End If
                ' Commas in the staff number become spaces so the value stays one CSV field. No
                ' other field is escaped.
                Dim tStaffNo As String
                'UPGRADE_WARNING: Couldn't resolve default property of object rsEmployee().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                tStaffNo = Replace(CStr(rsEmployee.Fields("strStaffNo").Value), ",", " ")
                ' This value is written under the GP column. For example, 1200.5 gross this period
                ' plus 3000 brought forward writes 4200.5.
                dblNET = CDbl(rsEmployee.Fields("dblGrossPay").Value + rsEmployee.Fields("dblBFGP").Value)
                dblTaxGrs = CDbl(rsEmployee.Fields("dblTaxGrs").Value + rsEmployee.Fields("dblBFTaxGrs").Value)
                dblTax = CDbl(rsEmployee.Fields("dblTax").Value + rsEmployee.Fields("dblBFTax").Value)
                ' This goes in the NetPay column as it stands, with nothing brought forward added.
                ' The Round column that follows takes dblCFRound straight from the field.
                dblRound = CDbl(rsEmployee.Fields("SumOfdblNetPay").Value)
                dblSSP = CDbl(rsEmployee.Fields("dblSSP").Value + rsEmployee.Fields("dblBFSSP").Value)
                dblSMP = CDbl(rsEmployee.Fields("dblSMP").Value + rsEmployee.Fields("dblBFSMP").Value)
                dblSAP = CDbl(rsEmployee.Fields("dblSAP").Value + rsEmployee.Fields("dblBFSAP").Value)
                dblOSPP = CDbl(rsEmployee.Fields("dblOSPP").Value + rsEmployee.Fields("dblBFOSPP").Value)
                dblSharedPL = CDbl(rsEmployee.Fields("dblSharedPL").Value + rsEmployee.Fields("dblBFSharedPL").Value)
                dblSLn = CDbl(rsEmployee.Fields("dblSLoanDedn").Value + rsEmployee.Fields("dblBFSLoan").Value)
                dblWFTC = CDbl(rsEmployee.Fields("dblTaxCredits").Value + rsEmployee.Fields("dblBFWFTC").Value)
                'UPGRADE_WARNING: Couldn't resolve default property of object lngRecordCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                tempExportText = tempExportText & tStaffNo & "," & rsEmployee.Fields("lngTaxWM").Value & "," & dblNET & "," & dblTaxGrs & "," & dblTax & "," & dblRound & "," & rsEmployee.Fields("dblCFRound").Value & "," & dblSSP & "," & dblSMP & "," & rsEmployee.Fields("SumOfdblSMPReclaim").Value & "," & dblSAP & "," & rsEmployee.Fields("SumOfdblSAPReclaim").Value & "," & dblOSPP & "," & rsEmployee.Fields("SumOfdblOSPPReclaim").Value & "," & dblSLn & "," & dblWFTC & "," & rsEmployee.Fields("dblCFHolidayCreditsAccrued").Value & "," & rsEmployee.Fields("dblCFHolidayCreditsTaken").Value & "," & rsEmployee.Fields("dblHolidayGPPer").Value & "," & dblSharedPL & "," & rsEmployee.Fields("SUMOFdblSharedPLReclaim").Value

                rsEmployee.MoveNext()
                'UPGRADE_WARNING: Couldn't resolve default property of object lngRecordCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                lngRecordCount = lngRecordCount + 1
            Loop

            ' Reached only when RecordCount is positive. With no rows, no file is written and the
            ' function still returns True.
            tempPrintVariable = strFileTextEmployeeBF & tempExportText
            blnEmployeeBFCSVExport = PrintVPRecord(tempPrintVariable, vstrFilePath)
        End If


        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        rsEmployee.Close()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        EmployeeBFCSVExport = blnEmployeeBFCSVExport
        Exit Function

' The error is always raised again to the caller. Its Source is replaced with this method's name
' only when it was "NORSAVEL" in any case; any other Source is kept.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.EmployeeBFCSVExport"
            End If
            If Not rsEmployee Is Nothing AndAlso rsEmployee.State <> ADODB.ObjectStateEnum.adStateClosed Then rsEmployee.Close()
            .Raise(Err.Number, .Source, Err.Description, vbNullString, vbNullString)
        End With
    End Function
    ''' <summary>
    ''' Writes one row per employee and NI contribution code with the summed NI figures, plus the
    ''' row's position among that employee's codes. Returns what PrintVPRecord returns, and True
    ''' when there are no rows.
    ''' </summary>
    Private Function EmployeeBFNICSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean

        On Error GoTo ErrLabel
        Dim lngRecordCount As Integer
        Dim strNICode As String
        Dim lngEmp As Integer
        Dim EecOrder As Integer
        Dim strNewFileText As String
        Dim tempPrintVariable As String
        Dim rsNIEmp As ADODB.Recordset
        Dim blnEmployeeBFNICSVExport As Boolean
        blnEmployeeBFNICSVExport = True
        Dim tempExportText As String = ""
        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        rsNIEmp = New ADODB.Recordset

        BuildrstEmployeeBFNI(rsNIEmp, gobjGlobalData.CurrentCompany.PKCompany)
        ' The loop assigns this header text again on every row, so a change here must be made
        ' there as well. The last name ends with a space before the line break.
        strNewFileText = "StaffNo,NICode,NIGross,NIEe,NIEr,NITotal,NIEeRebate,NIErRebate,NIEarnings,UpToLELEarnings,AboveUEL,NICodeOrder,LELtoPriTEarnings,PriTToSecTEarnings,SecTToUELEarnings " & vbNewLine
        'UPGRADE_WARNING: Couldn't resolve default property of object rsNIEmp.RecordCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
        If rsNIEmp.RecordCount > 0 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object rsNIEmp.EOF. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
            Do While rsNIEmp.EOF = False
                'UPGRADE_WARNING: Couldn't resolve default property of object lngRecordCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                If lngRecordCount <> 0 Then
                    tempExportText = tempExportText & vbNewLine
                End If
                ' Commas in the staff number become spaces. Only the first character of strNICode
                ' is exported.
                Dim tStaffNo As String
                'UPGRADE_WARNING: Couldn't resolve default property of object rsNIEmp().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                tStaffNo = Replace(CStr(rsNIEmp.Fields("strStaffNo").Value), ",", " ")
                'UPGRADE_WARNING: Couldn't resolve default property of object lngEmp. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                'UPGRADE_WARNING: Couldn't resolve default property of object rsNIEmp().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                If lngEmp <> rsNIEmp.Fields("lngFKEmployee").Value Then
                    ' NICodeOrder restarts whenever the employee key differs from the previous
                    ' row's key. This only numbers correctly if the rows arrive grouped by
                    ' employee.
                    EecOrder = 0
                End If
                'UPGRADE_WARNING: Couldn't resolve default property of object rsNIEmp().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                strNICode = LeftString(rsNIEmp.Fields("strNICode").Value, 1)

                ' For example, rows for employee 5 with codes A and M, then employee 7 with code
                ' A, get 1, 2 and 1.
                EecOrder = EecOrder + 1
                ' This must stay the same as the header text assigned before the loop. The text
                ' left after the last row is the one written.
                strNewFileText = "StaffNo,NICode,NIGross,NIEe,NIEr,NITotal,NIEeRebate,NIErRebate,NIEarnings,UpToLELEarnings,AboveUEL,NICodeOrder"
                strNewFileText = strNewFileText & ",LELtoPriTEarnings,PriTToSecTEarnings,SecTToUELEarnings " & vbNewLine
                'UPGRADE_WARNING: Couldn't resolve default property of object rsNIEmp.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                tempExportText = tempExportText & tStaffNo & "," & strNICode & "," & rsNIEmp.Fields("SumOfdblNIGrs").Value & "," & rsNIEmp.Fields("SumOfdblNIEe").Value & "," & rsNIEmp.Fields("SumOfdblNIEr").Value & "," & rsNIEmp.Fields("SumOfdblNITotal").Value & "," & rsNIEmp.Fields("SumOfdblNIEeRebate").Value & "," & rsNIEmp.Fields("SumOfdblNIErRebate").Value & "," & rsNIEmp.Fields("SumOfdblNIEarnings").Value & "," & rsNIEmp.Fields("SUMOFDBLUP2LELEARN").Value & "," & rsNIEmp.Fields("SUMOFDBLABOVEUELEARN").Value & "," & EecOrder & "," & rsNIEmp.Fields("SUMOFdblLELToPriTEarn").Value & "," & rsNIEmp.Fields("SUMOFdblPriTToSecTEarn").Value & "," & rsNIEmp.Fields("SUMOFdblSecTToUELEarn").Value
                ' This is stored after the row is built so the next row can tell whether it starts
                ' a new employee.
                lngEmp = rsNIEmp.Fields("lngFKEmployee").Value

                rsNIEmp.MoveNext()
                'UPGRADE_WARNING: Couldn't resolve default property of object lngRecordCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                lngRecordCount = lngRecordCount + 1
            Loop
            tempPrintVariable = strNewFileText & tempExportText
            blnEmployeeBFNICSVExport = PrintVPRecord(tempPrintVariable, vstrFilePath)
        End If

        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        rsNIEmp.Close()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        EmployeeBFNICSVExport = blnEmployeeBFNICSVExport
        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.EmployeeBFNICSVExport"
            End If
            If Not rsNIEmp Is Nothing AndAlso rsNIEmp.State <> ADODB.ObjectStateEnum.adStateClosed Then rsNIEmp.Close()
            .Raise(Err.Number, .Source, Err.Description, vbNullString, vbNullString)
        End With
    End Function
    ''' <summary>
    ''' Writes one row per employee addition or deduction, with its payment method as a number, a
    ''' YES/NO hours flag, its value, the loan figures and an optional start date. Returns what
    ''' PrintVPRecord returns, and True when there are no rows.
    ''' </summary>
    Private Function EmployeeAdditionDeductionCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean
        Dim lngRecordCount As Integer
        On Error GoTo ErrLabel
        Dim strPaymentType As String
        Dim strHours As String
        Dim dtmRBStartDate As String
        Dim strFileTextEmployeeAdditionDeduction As String
        Dim Payment As Object
        Dim rsEmployee As ADODB.Recordset
        Dim tempExportText As String = ""
        Dim tempPrintVariable As String
        Dim blnEmployeeAdditionDeductionCSVExport As Boolean
        blnEmployeeAdditionDeductionCSVExport = True
        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        rsEmployee = New ADODB.Recordset
        BuildrstEmployeeAdditionDeduction(rsEmployee, gobjGlobalData.CurrentCompany.PKCompany)

        strFileTextEmployeeAdditionDeduction = "StaffNo,FKAdditionDeduction,PaymentMethod,Hours,Value,LoanAmount,BFLoanAmount,LoanDeduction,BFLoanDeduction,RBStartDate" & vbNewLine
        'UPGRADE_WARNING: Couldn't resolve default property of object rsEmployee.RecordCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
        If rsEmployee.RecordCount > 0 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object rsEmployee.EOF. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
            Do While rsEmployee.EOF = False
                Dim tStaffNo As String
                'UPGRADE_WARNING: Couldn't resolve default property of object rsEmployee().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                tStaffNo = Replace(CStr(rsEmployee.Fields("strStaffNo").Value), ",", " ")
                ' The method text is mapped to the codes 1 to 10 and written as text. Any text not
                ' listed is written as 1, the same as "Cash".
                Payment = rsEmployee.Fields("strPaymentMethod").Value
                Select Case Payment
                    Case "Cash"
                        strPaymentType = 1
                    Case "Cheque"
                        strPaymentType = 2
                    Case "Giro"
                        strPaymentType = 3
                    Case "BOBS"
                        strPaymentType = 4
                    Case "Autopay"
                        strPaymentType = 5
                    Case "BACS"
                        strPaymentType = 6
                    Case "Faxpay"
                        strPaymentType = 7
                    Case "Telepay"
                        strPaymentType = 8
                    Case "Pay Flow"
                        strPaymentType = 9
                    Case "N/A"
                        strPaymentType = 10
                    Case Else
                        strPaymentType = 1
                End Select
                'UPGRADE_WARNING: Couldn't resolve default property of object rsEmployee().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                If rsEmployee.Fields("blnHours").Value = True Then strHours = "YES" Else strHours = "NO"
                ' Each of these three values counts as no start date and is exported as an empty
                ' field. 30/12/1899 is day zero of OLE Automation dates. VB's Or evaluates all
                ' three comparisons.
                If rsEmployee.Fields("dtmRBStartDate").Value = DateNotDefined() Or rsEmployee.Fields("dtmRBStartDate").Value = "30/12/1899" Or rsEmployee.Fields("dtmRBStartDate").Value = "00:00:00" Then
                    dtmRBStartDate = ""
                Else
                    ' The date is written in the current culture's date format.
                    dtmRBStartDate = CStr(rsEmployee.Fields("dtmRBStartDate").Value)
                End If

                'UPGRADE_WARNING: Couldn't resolve default property of object lngRecordCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                If lngRecordCount <> 0 Then
                    ' A line break goes before every row except the first, so the file has no
                    ' trailing line break.
                    tempExportText = tempExportText & vbNewLine
                End If
                ' The 10 values here follow the header order above.
                tempExportText = tempExportText & tStaffNo & "," & rsEmployee.Fields("lngFKAdditionDeduction").Value & "," & strPaymentType & "," & strHours & "," & rsEmployee.Fields("dblValue").Value & "," & rsEmployee.Fields("dblLoanAmount").Value & "," & rsEmployee.Fields("dblBFLoanAmount").Value & "," & rsEmployee.Fields("dblLoanDeduction").Value & "," & rsEmployee.Fields("dblBFLoanDeduction").Value & "," & dtmRBStartDate

                rsEmployee.MoveNext()
                'UPGRADE_WARNING: Couldn't resolve default property of object lngRecordCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DBD422D-F463-4D34-BB5B-FEBE3DA17C8E"'
                lngRecordCount = lngRecordCount + 1
            Loop
            tempPrintVariable = strFileTextEmployeeAdditionDeduction & tempExportText
            blnEmployeeAdditionDeductionCSVExport = PrintVPRecord(tempPrintVariable, vstrFilePath)
        End If

        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        rsEmployee.Close()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        EmployeeAdditionDeductionCSVExport = blnEmployeeAdditionDeductionCSVExport
        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.EmployeeAdditionDeductionCSVExport"
            End If
            If Not rsEmployee Is Nothing AndAlso rsEmployee.State <> ADODB.ObjectStateEnum.adStateClosed Then rsEmployee.Close()
            .Raise(Err.Number, .Source, Err.Description, vbNullString, vbNullString)
        End With
    End Function
End Class
