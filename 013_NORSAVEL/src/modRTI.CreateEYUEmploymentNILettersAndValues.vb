' Writes NI letter and band figures into an employment element of a GovTalk XML document for EYU
' output, one declaration per NI letter. The first function reads the employee's per-period NI
' rows from the database and totals them per NI code. It then merges codes that share a first
' letter and passes each total to CreateEYUEmploymentNILettersAndValuesSave. The second function
' reads stored EYUNI rows for one EYU record and passes each one straight to the Save routine for
' the tax year. Both first build a SCON string from the employee's first pension fund link, and
' the second may ask the user to type one in. Each returns False after reporting an exception
' through DisplayErrorMessage, and True otherwise.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VELRERIX

Partial Module modRTI

#Region "NI Letters and values declarations for RTI submission January 2013"

    ' output an "E" declaration at the end of a period in a year or when 
    Function CreateEYUEmploymentNILettersAndValues( _
                                                    ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                                    ByRef xeleEmployment As MSXML2.IXMLDOMElement, _
                                                    ByVal vobjEmployee As clsEmployee, _
                                                    ByVal vlngPKLUPayFrequency As Long, _
                                                    ByVal vlngPeriodStart As Long, _
                                                    ByVal vlngPeriodEnd As Long, _
                                                    ByVal vblnFirstFPS As Boolean, _
                                                    ByVal vobjPay As clsPay, _
                                                    ByVal vcolPayNIs As clsPayNIs, _
                                                    ByVal vlngPKRTILog As Long, _
                                                    ByRef rblnStarterDetailsAlreadySet As Boolean, _
                                                    ByVal vblnCalculateEYUYTDFigures As Boolean _
                                                   ) As Boolean

        ' Declarations
        Dim blnFound As Boolean

        Dim objEmployeePensionFunds As clsEmployeePensionFunds
        Dim objPensionFunds As clsPensionFunds
        ' Holds one entry per run of identical NI codes in the recordset; the Cumulative
        ' collection below holds those entries merged by first letter.
        Dim objRTINILettersAndValuess As clsRTINILettersAndValuess
        Dim objRTINILettersAndValuessCumulative As clsRTINILettersAndValuess
        Dim dblSubjectToNIC As Double
        Dim dblAtLEL As Double
        ' The Period variables keep only the band earnings of the row whose TaxWM equals the pay's
        ' TaxWM. They replace the running totals when YTD figures are not requested.
        Dim dblAtLELPeriod As Double
        Dim dblLELtoPT As Double
        Dim dblLELtoPTPeriod As Double
        Dim dblPTtoUAP As Double
        Dim dblPTtoUAPPeriod As Double
        Dim dblUAPtoUEL As Double
        Dim dblUAPtoUELPeriod As Double
        Dim dblEmpNIC As Double
        Dim dblEmpNICYTD As Double
        Dim dblEERCs As Double
        Dim dblEERCsYTD As Double
        Dim lngFKPensionFund As Integer
        Dim objRTINILettersAndValues As clsRTINILettersAndValues
        Dim objRTINILettersAndValuesCumulative As clsRTINILettersAndValues
        Dim rsRTINILettersAndValues As ADODB.Recordset
        Dim strLetter As String
        ' First character of the NI code being totalled; it becomes the letter written to the XML,
        ' so codes C and CH both yield C.
        Dim strPrevLetter As String = ""

        Dim strSCONDiscontinuation As String
        Dim strScheme As String = ""

        ' Period figures stay 0 when no row matches the pay's TaxWM.
        dblAtLELPeriod = 0
        dblLELtoPTPeriod = 0
        dblPTtoUAPPeriod = 0
        dblUAPtoUELPeriod = 0
        strSCONDiscontinuation = ""

        Try
            'Default the function return value to True
            CreateEYUEmploymentNILettersAndValues = True

            objEmployeePensionFunds = New clsEmployeePensionFunds()

            ' Only the employee's first pension fund link is read; with no link the SCON stays
            ' empty and declarations are written without one.
            If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", CInt(vobjEmployee.PKEmployee), objEmployeePensionFunds) Then
                objPensionFunds = New clsPensionFunds
                lngFKPensionFund = CInt(objEmployeePensionFunds.Item(1).FKPensionFund)

                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lngFKPensionFund, objPensionFunds) Then
                    'SCONCS0002
                    strSCONDiscontinuation = "S" & objPensionFunds.Item(1).SCONCOSR & objPensionFunds.Item(1).SCONCOSRSuffix
                    'SCONCS0017 - begin
                    If strSCONDiscontinuation.Trim = "S" Then
                        ' An S followed only by blanks means the fund holds no SCON parts, so an
                        ' empty string is passed on rather than a bare S.
                        strSCONDiscontinuation = ""
                    End If
                End If
            End If

            ' Running totals for the current NI code; they are zeroed again each time the code
            ' changes.
            dblSubjectToNIC = 0
            dblAtLEL = 0
            dblLELtoPT = 0
            dblPTtoUAP = 0
            dblUAPtoUEL = 0
            dblEmpNIC = 0
            dblEmpNICYTD = 0
            dblEERCs = 0
            dblEERCsYTD = 0
            objRTINILettersAndValuess = New clsRTINILettersAndValuess
            rsRTINILettersAndValues = New ADODB.Recordset
            strLetter = ""

            ' Rows are fetched for the employee, the pay's TaxWM and the pay frequency. A failed
            ' select skips all output, and the function still returns True.
            If gobjVELRERIX.TALMEVIKSelectRTIFPSNILettersAndValues(CInt(vobjEmployee.PKEmployee), CInt(vobjPay.TaxWM), CInt(vlngPKLUPayFrequency), rsRTINILettersAndValues) Then
                ' An empty recordset writes nothing for this employment.
                If Not (rsRTINILettersAndValues.BOF And rsRTINILettersAndValues.EOF) Then
                    rsRTINILettersAndValues.MoveFirst()
                    ' Seeding strLetter from the first row stops the change test below from
                    ' flushing an empty entry on the first pass.
                    strLetter = rsRTINILettersAndValues.Fields("strNICode").Value
                    Do While rsRTINILettersAndValues.EOF = False
                        'Reset values if the N.I. letter changes.
                        If rsRTINILettersAndValues.Fields("strNICode").Value <> strLetter Then
                            ' When the code changes, the previous code's totals are flushed under
                            ' its first letter. Entries flushed here always carry running band
                            ' totals, even when vblnCalculateEYUYTDFigures is False; only the
                            ' final entry after the loop uses period figures.
                            strPrevLetter = strLetter.Substring(0, 1)
                            objRTINILettersAndValues = New clsRTINILettersAndValues
                            With objRTINILettersAndValues
                                .NICodeLetter = strPrevLetter
                                .PaySubjectToNIC = dblSubjectToNIC
                                .AtLEL = dblAtLEL
                                .LELtoPT = dblLELtoPT
                                .PTtoUAP = dblPTtoUAP
                                .UAPtoUEL = dblUAPtoUEL
                                .TotalEmpNIC = dblEmpNIC
                                .TotalEmpNICYTD = dblEmpNICYTD
                                .EmpeeContribns = dblEERCs
                                .EmpeeContribnsYTD = dblEERCsYTD
                            End With
                            objRTINILettersAndValuess.Append(objRTINILettersAndValues)
                            ' Zeroing here makes each entry hold only its own code's rows.
                            dblSubjectToNIC = 0
                            dblAtLEL = 0
                            dblLELtoPT = 0
                            dblPTtoUAP = 0
                            dblUAPtoUEL = 0
                            dblEmpNIC = 0
                            dblEmpNICYTD = 0
                            dblEERCs = 0
                            dblEERCsYTD = 0
                        End If

                        ' Pay subject to NI is replaced, not summed. It takes the row's NI
                        ' earnings when the row's NI code is the pay's code, and 0 otherwise, so
                        ' the last row of a code decides the value.
                        If vobjPay.FKLUNICode = rsRTINILettersAndValues.Fields("lngFKLUNICode").Value Then
                            dblSubjectToNIC = rsRTINILettersAndValues.Fields("dblNIEarnings").Value
                        Else
                            dblSubjectToNIC = 0
                        End If
                        dblAtLEL = dblAtLEL + rsRTINILettersAndValues.Fields("dblUP2LELEarn").Value
                        ' This band adds the dblLELToSecTEarn and dblSecTToPriTEarn columns; for
                        ' example, 20 plus 35 adds 55 to the running LEL-to-PT total.
                        dblLELtoPT = dblLELtoPT + rsRTINILettersAndValues.Fields("dblLELToSecTEarn").Value + rsRTINILettersAndValues.Fields("dblSecTToPriTEarn").Value
                        dblPTtoUAP = dblPTtoUAP + rsRTINILettersAndValues.Fields("dblPriTToUAPEarn").Value
                        dblUAPtoUEL = dblUAPtoUEL + rsRTINILettersAndValues.Fields("dblUAP2UEL").Value
                        ' Captures the current pay period's band earnings; if several rows share
                        ' that TaxWM, the last one read wins.
                        If rsRTINILettersAndValues.Fields("lngTaxWM").Value = vobjPay.TaxWM Then
                            dblAtLELPeriod = rsRTINILettersAndValues.Fields("dblUP2LELEarn").Value
                            dblLELtoPTPeriod = rsRTINILettersAndValues.Fields("dblLELToSecTEarn").Value + rsRTINILettersAndValues.Fields("dblSecTToPriTEarn").Value
                            dblPTtoUAPPeriod = rsRTINILettersAndValues.Fields("dblPriTToUAPEarn").Value
                            dblUAPtoUELPeriod = rsRTINILettersAndValues.Fields("dblUAP2UEL").Value
                        End If

                        ' Employer NI is dblNITotal less dblNIEE less dblNIERRebate, counted only
                        ' for rows whose TaxWM lies between vlngPeriodStart and vlngPeriodEnd
                        ' inclusive. For example, 150 less 60 less 0 gives 90. The value is
                        ' overwritten, not added, so the last row read decides it.
                        If rsRTINILettersAndValues.Fields("lngTaxWM").Value >= vlngPeriodStart And rsRTINILettersAndValues.Fields("lngTaxWM").Value <= vlngPeriodEnd Then
                            dblEmpNIC = rsRTINILettersAndValues.Fields("dblNITotal").Value - rsRTINILettersAndValues.Fields("dblNIEE").Value - rsRTINILettersAndValues.Fields("dblNIERRebate").Value
                        Else
                            dblEmpNIC = 0
                        End If
                        ' The year-to-date figure sums the same difference over every row of the
                        ' code, whatever its period.
                        dblEmpNICYTD = dblEmpNICYTD + (rsRTINILettersAndValues.Fields("dblNITotal").Value - rsRTINILettersAndValues.Fields("dblNIEE").Value - rsRTINILettersAndValues.Fields("dblNIERRebate").Value)

                        ' Employee contributions follow the same rule: dblNIEE less dblNIEeRebate,
                        ' kept only for in-range rows and overwritten on each row.
                        If rsRTINILettersAndValues.Fields("lngTaxWM").Value >= vlngPeriodStart And rsRTINILettersAndValues.Fields("lngTaxWM").Value <= vlngPeriodEnd Then
                            dblEERCs = rsRTINILettersAndValues.Fields("dblNIEE").Value - rsRTINILettersAndValues.Fields("dblNIEeRebate").Value
                        Else
                            dblEERCs = 0
                        End If
                        dblEERCsYTD = dblEERCsYTD + (rsRTINILettersAndValues.Fields("dblNIEE").Value - rsRTINILettersAndValues.Fields("dblNIEeRebate").Value)

                        ' Recording the code of the row just read lets the next iteration detect a
                        ' change.
                        strLetter = rsRTINILettersAndValues.Fields("strNICode").Value
                        strPrevLetter = strLetter.Substring(0, 1)

                        rsRTINILettersAndValues.MoveNext()

                    Loop

                ' Append the last NI object to the collection
                objRTINILettersAndValues = New clsRTINILettersAndValues
                ' The last code never meets a change, so its totals are flushed after the loop.
                With objRTINILettersAndValues
                    .NICodeLetter = strPrevLetter
                    .PaySubjectToNIC = dblSubjectToNIC
                    ' Without YTD figures, the bands come from the current pay period only; with
                    ' them, they come from the running totals for the code.
                    If Not vblnCalculateEYUYTDFigures Then
                        .AtLEL = dblAtLELPeriod
                        .LELtoPT = dblLELtoPTPeriod
                        .PTtoUAP = dblPTtoUAPPeriod
                        .UAPtoUEL = dblUAPtoUELPeriod
                    Else
                        .AtLEL = dblAtLEL
                        .LELtoPT = dblLELtoPT
                        .PTtoUAP = dblPTtoUAP
                        .UAPtoUEL = dblUAPtoUEL
                    End If
                    .TotalEmpNIC = dblEmpNIC
                    .TotalEmpNICYTD = dblEmpNICYTD
                    .EmpeeContribns = dblEERCs
                    .EmpeeContribnsYTD = dblEERCsYTD
                End With
                objRTINILettersAndValuess.Append(objRTINILettersAndValues)

                'Look for similar letters such as C and CH and combine them
                objRTINILettersAndValuessCumulative = New clsRTINILettersAndValuess
                ' Entries with matching letters are merged into the first one found. Bands, pay
                ' subject to NI and YTD totals are added, while the period NI figures take the
                ' later entry's values. For example, C with AtLEL 100 and CH with AtLEL 50 become
                ' one C entry with 150.
                If objRTINILettersAndValuess.Count > 0 Then
                    For Each objRTINILettersAndValues In objRTINILettersAndValuess.CollectionObj
                        blnFound = False
                        For Each objRTINILettersAndValuesCumulative In objRTINILettersAndValuessCumulative.CollectionObj
                            If objRTINILettersAndValues.NICodeLetter = objRTINILettersAndValuesCumulative.NICodeLetter Then
                                With objRTINILettersAndValuesCumulative
                                    .NICodeLetter = objRTINILettersAndValues.NICodeLetter
                                    .PaySubjectToNIC = .PaySubjectToNIC + objRTINILettersAndValues.PaySubjectToNIC
                                    .AtLEL = .AtLEL + objRTINILettersAndValues.AtLEL
                                    .LELtoPT = .LELtoPT + objRTINILettersAndValues.LELtoPT
                                    .PTtoUAP = .PTtoUAP + objRTINILettersAndValues.PTtoUAP
                                    .UAPtoUEL = .UAPtoUEL + objRTINILettersAndValues.UAPtoUEL
                                    .TotalEmpNIC = objRTINILettersAndValues.TotalEmpNIC
                                    .TotalEmpNICYTD = .TotalEmpNICYTD + objRTINILettersAndValues.TotalEmpNICYTD
                                    .EmpeeContribns = objRTINILettersAndValues.EmpeeContribns
                                    .EmpeeContribnsYTD = .EmpeeContribnsYTD + objRTINILettersAndValues.EmpeeContribnsYTD
                                End With
                                blnFound = True
                                Exit For
                            End If

                        Next objRTINILettersAndValuesCumulative

                        ' A letter not yet seen starts its own merged entry.
                        If blnFound = False Then
                            objRTINILettersAndValuessCumulative.Append(objRTINILettersAndValues)
                        End If

                    Next objRTINILettersAndValues

                    ' One declaration is written per distinct letter, in order of first
                    ' appearance. Int drops the fraction of the at-LEL figure, so 112.75 becomes
                    ' 112, while the other bands pass unchanged.
                    For Each objRTINILettersAndValuesCumulative In objRTINILettersAndValuessCumulative.CollectionObj
                        With objRTINILettersAndValuesCumulative
                            ' The final 0 fills the gross-earnings slot that the second function
                            ' supplies from each EYUNI row.
                            CreateEYUEmploymentNILettersAndValuesSave(rxdocGovTalk, xeleEmployment, .NICodeLetter, _
                            .PaySubjectToNIC, Int(.AtLEL), .LELtoPT, .PTtoUAP, .UAPtoUEL, .TotalEmpNIC, .TotalEmpNICYTD, _
                            .EmpeeContribns, .EmpeeContribnsYTD, vblnCalculateEYUYTDFigures, strSCONDiscontinuation, 0)
                        End With
                    Next objRTINILettersAndValuesCumulative
                Else
                    ' When the collection is empty, a single declaration is written from the
                    ' running values, with the period bands substituted unless YTD figures are
                    ' requested.
                    If Not vblnCalculateEYUYTDFigures Then
                        dblAtLEL = dblAtLELPeriod
                        dblLELtoPT = dblLELtoPTPeriod
                        dblPTtoUAP = dblPTtoUAPPeriod
                        dblUAPtoUEL = dblUAPtoUELPeriod
                    End If
                    CreateEYUEmploymentNILettersAndValuesSave(rxdocGovTalk, xeleEmployment, strPrevLetter, dblSubjectToNIC, _
                    Int(dblAtLEL), dblLELtoPT, dblPTtoUAP, dblUAPtoUEL, dblEmpNIC, dblEmpNICYTD, _
                    dblEERCs, dblEERCsYTD, vblnCalculateEYUYTDFigures, strSCONDiscontinuation, 0)
                End If

                End If

            End If

        Catch ex As Exception

            ' Any exception makes the function return False; the error is shown to the user
            ' through DisplayErrorMessage rather than rethrown.
            CreateEYUEmploymentNILettersAndValues = False
            With Err()
                ' Errors whose source is NORSAVEL are relabelled with this module and method name,
                ' so the message shows where they occurred.
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                DisplayErrorMessage(Err())
            End With

        End Try

    End Function

    ' FoR 2015-2016   
    ' output an "E" declaration at the end of a period in a year or when 
    ' leaver is treated as having a date of departure at the end of the year.
    Function CreateEYUEmploymentNILettersAndValuesFor1Ee(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                                         ByRef xeleEmployment As MSXML2.IXMLDOMElement, _
                                                         ByVal vobjEmployee As clsEmployee, _
                                                         ByVal vlngPKLUPayFrequency As Long, _
                                                         ByVal vlngPeriodStart As Long, _
                                                         ByVal vlngPeriodEnd As Long, _
                                                         ByVal vblnFirstFPS As Boolean, _
                                                         ByVal vobjPay As clsPay, _
                                                         ByVal vcolPayNIs As clsPayNIs, _
                                                         ByVal vlngPKRTILog As Long, _
                                                         ByRef rblnStarterDetailsAlreadySet As Boolean, _
                                                         ByVal vblnCalculateEYUYTDFigures As Boolean, _
                                                         ByVal vlngFKEYU As Integer) As Boolean

        'Objects
        Dim objEmployeePensionFunds As clsEmployeePensionFunds
        ' Each EYUNI row carries an NI code key and its stored band, NI and gross figures for the
        ' EYU record named by vlngFKEYU.
        Dim objEYUNIs As clsEYUNIs
        Dim objEYUNI As clsEYUNI
        Dim objLUNICodes As clsLUNICodes
        Dim objPensionFunds As clsPensionFunds

        'Strings
        Dim strLetter As String = ""
        Dim strScheme As String = ""
        ' SCON passed to the 2015-2016 Save routine. It stays empty when no fund is linked or the
        ' fund's ECONSCONSelection is "0".
        Dim strSCONDiscontinuation As String = ""
        Dim strSCON As String = ""
        Dim strSCONCreate As String = ""

        'Doubles
        Dim dblAtLEL As Double = 0
        Dim dblLELtoPT As Double = 0
        Dim dblPTtoUAP As Double = 0
        Dim dblUAPtoUEL As Double = 0

        'Integer
        Dim lngFKPensionFund As Integer

        Try
            'Default the function return value to True
            CreateEYUEmploymentNILettersAndValuesFor1Ee = True

            objEYUNIs = New clsEYUNIs

            objEmployeePensionFunds = New clsEmployeePensionFunds

            If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", CInt(vobjEmployee.PKEmployee), objEmployeePensionFunds) Then
                objPensionFunds = New clsPensionFunds
                lngFKPensionFund = CInt(objEmployeePensionFunds.Item(1).FKPensionFund)

                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lngFKPensionFund, objPensionFunds) Then
                    ' A SCON is looked for only when the fund's ECONSCONSelection is not "0".
                    If objPensionFunds.Item(1).ECONSCONSelection <> "0" Then

                        ' SUP049 FIX SCON prompt on RTI files
                        strSCONDiscontinuation = "S" & objPensionFunds.Item(1).SCONCOSR & objPensionFunds.Item(1).SCONCOSRSuffix

                        If strSCONDiscontinuation.Trim = "S" Then
                            strSCONDiscontinuation = ""
                            ' With no stored SCON the user is asked for one, so this path needs an
                            ' interactive session.
                            strSCONDiscontinuation = InputBox("No SCON can be found, please enter your pension fund SCON", "SCON Missing")
                            ' The user is prompted again until SCONValidation accepts the entry.
                            ' An empty entry, which InputBox also returns on Cancel, ends the loop
                            ' and leaves the SCON empty.
                            While Not SCONValidation(strSCONDiscontinuation, strSCONCreate)
                                If strSCONDiscontinuation = "" Then Exit While
                                strSCONDiscontinuation = InputBox("Invalid SCON, please enter your pension fund SCON." _
                                                & System.Environment.NewLine & System.Environment.NewLine _
                                                & "SCON must start with S and be 9 characters in length.", "SCON Invalid")
                            End While
                        End If
                    End If
                End If
            End If

            ' The NI code list is loaded here and then refilled for each EYUNI row by the select
            ' below, which reads its Item(1).
            objLUNICodes = New clsLUNICodes
            SelectLUNICodeRecords(objLUNICodes)

            objEYUNIs = New clsEYUNIs

            ' Get matching employee details
            If gobjVELRERIX.TorteTecSelectEntityByFK("EYUNI", "EYU", vlngFKEYU, objEYUNIs) Then
                ' For each stored row, the letter is the first character of its NI code. If the
                ' lookup fails, the previous row's letter is reused, or an empty letter for the
                ' first row.
                For Each objEYUNI In objEYUNIs.CollectionObj

                    If gobjVELRERIX.TorteTecSelectEntity("LUNICode", CInt(objEYUNI.FKLUNICode), objLUNICodes) Then
                        strLetter = objLUNICodes.Item(1).NICode.Substring(0, 1)
                    End If

                    With objEYUNI
                        ' Tax years are compared as text, and "YYYY-YYYY" strings sort in year
                        ' order. So 2015-2016 and earlier use the layout with UAP bands and the
                        ' SCON, while later years use the 1617 routine with a single PT-to-UEL
                        ' band and no SCON.
                        If gobjGlobalData.EYUTaxYear <= "2015-2016" Then
                            ' Pay subject to NI and all YTD figures are passed as 0, and the YTD
                            ' flag as False, so only the stored period values are written; the
                            ' last argument carries GrossEarningsForNICs.
                            CreateEYUEmploymentNILettersAndValuesSave(rxdocGovTalk, xeleEmployment, strLetter, _
                            0, Int(.UptoLEL), .LELtoPT, .PTtoUAP, _
                            .UAPtoUEL, .EmployerNI, 0, .EmployeeNI, _
                            0, False, strSCONDiscontinuation, .GrossEarningsForNICs)
                        Else
                            CreateEYUEmploymentNILettersAndValuesSave1617(rxdocGovTalk, xeleEmployment, strLetter, _
                            0, Int(.UptoLEL), .LELtoPT, .PTtoUEL, _
                            .EmployerNI, 0, .EmployeeNI, _
                            0, False, .GrossEarningsForNICs)
                        End If
                    End With

                Next objEYUNI
            End If

        Catch ex As Exception

            ' Failures return False and are reported the same way as in the first function.
            CreateEYUEmploymentNILettersAndValuesFor1Ee = False
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                DisplayErrorMessage(Err())
            End With

        End Try

    End Function

#End Region

End Module
