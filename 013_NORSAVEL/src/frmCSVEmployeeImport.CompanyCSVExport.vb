' Writes the company records for the current company to a comma-separated file: a fixed 65-column
' header line, then one line per row of the company recordset. Each row is read field by field
' into local strings. Free-text values have their commas replaced by spaces, boolean flags become
' YES or NO, and stored postponement indexes are converted before the row is concatenated in
' header order. The finished text goes to PrintVPRecord with the target path, and that call's
' result becomes the function's return value. The number of rows written is then appended to the
' form's info label.
Option Strict Off
Option Explicit On

Imports ADODB
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modFilesDirs
Imports NORSAVEL.modDeclarations

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

#Region "Company"


    'This routine read the company table and outputs it to file.
    Private Function CompanyCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean
        ' The report object is used only to turn each row's payslip report key into a payslip type
        ' enum value.
        Dim objReport As BRASAVEL.clsReport
        Dim rstCompany As Recordset
        Dim strCompanyData As String
        Dim strCompanyHeader As String, strCompanyExport As String

        ' Starts at 0. It is both the row counter shown in the info label and the flag that stops
        ' a line break being written before the first data row.
        Dim lngI As Integer

        Dim strCompanyName As String
        Dim strAccountOffice As String
        Dim strAccountOfficeRef As String
        Dim strThereAddress1 As String
        Dim strThereAddress2 As String
        Dim strThereAddress3 As String
        Dim strThereAddress4 As String
        Dim strThereCountry As String
        Dim strTherePhone As String
        Dim strTherePostCode As String
        Dim strTaxDistrict As String
        Dim strTaxRef As String
        Dim strTaxDistrictDesc As String
        Dim strBankName As String
        Dim strBankSortCode As String
        Dim strBankBranch As String
        Dim strBankAccountNo As String
        Dim strBankAccountName As String
        Dim strBSocRollNo As String
        Dim strBOBSAutopayNo As String
        Dim strPayFrequency As String
        Dim strClientNumber As String
        Dim strSection As String
        Dim strEmailAddress As String
        Dim strEMailPassword As String

        ' The lookup fills geObjPayslipType; engPayslipType holds the integer form of the last
        ' successful lookup, and that integer is what goes into the PayslipType column.
        Dim geObjPayslipType As GalneRen.Reports.Enums.ReportPayslipType
        Dim engPayslipType As Integer
        Dim strECON As String
        Dim strECONSuffix As String
        Dim strCOTAXUTR As String
        Dim strSAUTR As String

        Dim strAllowTalmevikToAssessWorkers As String

        Dim strPostponeAssessonDutyStart As String
        Dim strDefineOwnPostponementOnDutyStart As String

        ' These postponement holders are Long in spite of the str prefix. Whatever
        ' ConvertPostponementIndexToPayPeriod returns is converted to Long under Option Strict
        ' Off, so these columns hold whole numbers.
        Dim strWeeklyPostponement As Long
        Dim strTwoWeeklyPostponement As Long
        Dim strFourWeeklyPostponement As Long
        Dim strMonthlyPostponement As Long

        Dim strPostponeNewEmployees As String
        Dim strWeeklyPostponementNewEmp As Long
        Dim strTwoWeeklyPostponementNewEmp As Long
        Dim strFourWeeklyPostponementNewEmp As Long
        Dim strMonthlyPostponementNewEmp As Long
        Dim strWholeMonthPostponementOnNewEmp As String

        Dim strEnableEJPostponement As String
        Dim strWeeklyPostponementEJ As Long
        Dim strTwoWeeklyPostponementEJ As Long
        Dim strFourWeeklyPostponementEJ As Long
        Dim strMonthlyPostponementEJ As Long
        Dim strWholeMonthPostponementOnEJ As String

        Dim strProRataAgreement As String

        On Error GoTo ErrHand

        ' This True never reaches the caller by itself. On success it is overwritten by the
        ' writer's result, and on error the handler raises instead of returning.
        CompanyCSVExport = True

        Dim strUserDefinedLabel1 As String
        Dim strUserDefinedLabel2 As String
        Dim strUserDefinedLabel3 As String
        Dim strUserDefinedLabel4 As String
        Dim strUserDefinedLabel5 As String

        ' The wait cursor is set before the recordset is built, so it also covers the database
        ' query and the string building.
        objReport = New BRASAVEL.clsReport
        Cursor.Current = Cursors.WaitCursor

        rstCompany = New ADODB.Recordset
        ' The company key used here comes from the global current company.
        BuildrstCompany(rstCompany, gobjGlobalData.CurrentCompany.PKCompany)

        strCompanyData = ""
        ' Column order in this literal is the contract for every data row. A field added to or
        ' moved in the row concatenation below must be added or moved here at the same position,
        ' or every later column shifts under the wrong heading.
        strCompanyHeader = "CompanyName,Address1,Address2,Address3,Address4,Postcode,Country,PhoneNumber,TaxDistrict,TaxRef,TaxDistName,lngNICMethod,lngCalculationType,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,PayFrequency,ClientNumber,Section,EmailAddress,AccountOfficeRef,AccountOffice,EmailPassword,UserDefinedLabel1,UserDefinedLabel2,UserDefinedLabel3,UserDefinedLabel4,UserDefinedLabel5,ECON,ECONSuffix,PayslipType,COTAXUTR,SAUTR,DutyStart,DefaultAEPension,AllowTalmevikAssessWorkers,AEGroup,PaymentSource,PostponeAssessonDutyStart,WeeklyPostponement,TwoWeeklyPostponement,FourWeeklyPostponement,MonthlyPostponement,DefineOwnPostponementOnDutyStart,DelayAssessmentDate,PostponeNewEmployees,WeeklyPostponementNewEmp,TwoWeeklyPostponementNewEmp,FourWeeklyPostponementNewEmp,MonthlyPostponementNewEmp,WholeMonthPostponementOnNewEmp,PostponeAllNewEmps,EnableEJPostponement,WeeklyPostponementEJ,TwoWeeklyPostponementEJ,FourWeeklyPostponementEJ,MonthlyPostponementEJ,WholeMonthPostponementOnEJ,PostponeAllEJs,ProRataAgreement,PayPeriodPRPType"

        ' The literal ends in PayPeriodPRPType, so nothing is trimmed now. The check means that a
        ' column list edited to end in a comma still yields no empty last heading.
        If RightString(strCompanyHeader, 1) = "," Then
            strCompanyHeader = LeftString(strCompanyHeader, Len(strCompanyHeader) - 1)
        End If
        ' Only the header carries a trailing CRLF. Data rows are joined by CRLF placed before each
        ' row after the first, so the file ends without a final line break.
        strCompanyHeader = strCompanyHeader & vbCrLf

        ' With no rows, the export is the header line alone and the label reports 0 companies.
        If rstCompany.RecordCount > 0 Then
            While Not rstCompany.EOF
                ' Commas are replaced so a value cannot split into two columns; for example,
                ' "Smith, Jones Ltd" becomes "Smith  Jones Ltd". Values are not quoted, so this
                ' replacement is the only protection against stray commas in the text fields that
                ' pass through Replace.
                strCompanyName = Replace(rstCompany.Fields("strCompanyName").Value, ",", " ") 'strCompanyName
                strThereAddress1 = Replace(rstCompany.Fields("strAddress1").Value, ",", " ") 'strThereAddress1
                strThereAddress2 = Replace(rstCompany.Fields("strAddress2").Value, ",", " ") 'strThereAddress2
                strThereAddress3 = Replace(rstCompany.Fields("strAddress3").Value, ",", " ") 'strThereAddress3
                strThereAddress4 = Replace(rstCompany.Fields("strAddress4").Value, ",", " ") 'strThereAddress4
                strTherePostCode = Replace(rstCompany.Fields("strPostcode").Value, ",", " ") 'strTherePostCode
                strThereCountry = Replace(rstCompany.Fields("strCountry").Value, ",", " ") 'strThereCountry
                strTherePhone = Replace(rstCompany.Fields("strPhoneNumber").Value, ",", " ") 'strTherePhone
                ' A null tax district is written as an empty column instead of being passed to
                ' Replace.
                If IsDBNull(rstCompany.Fields("strTaxDistrict").Value) Then
                    strTaxDistrict = ""
                Else
                    strTaxDistrict = Replace(rstCompany.Fields("strTaxDistrict").Value, ",", " ") 'strTaxDistrict
                End If

                strTaxRef = Replace(rstCompany.Fields("strTaxRef").Value, ",", " ") 'strTaxRef

                ' The description field is exported under the TaxDistName heading.
                strTaxDistrictDesc = Replace(rstCompany.Fields("strDescription").Value, ",", " ") 'strDescription
                strBankName = Replace(rstCompany.Fields("strBankName").Value, ",", " ") 'strBankName
                ' The sort code gets the same null check as the tax district and becomes an empty
                ' column when null.
                If IsDBNull(rstCompany.Fields("strBankSortCode").Value) Then
                    strBankSortCode = ""
                Else
                    strBankSortCode = Replace(rstCompany.Fields("strBankSortCode").Value, ",", " ") 'strBankSortCode
                End If

                strBankBranch = Replace(rstCompany.Fields("strBankBranch").Value, ",", " ") 'strBankBranch
                strBankAccountNo = Replace(rstCompany.Fields("strBankAccountNo").Value, ",", " ") 'strBankAccountNo
                strBankAccountName = Replace(rstCompany.Fields("strBankAccountName").Value, ",", " ") 'strBankAccountName
                strBSocRollNo = Replace(rstCompany.Fields("strBSocRollNo").Value, ",", " ") 'strBSocRollNo
                strBOBSAutopayNo = Replace(rstCompany.Fields("strBOBSAutoPayNo").Value, ",", " ") 'strBOBSAutoPayNo
                strPayFrequency = Replace(rstCompany.Fields("strPayFrequency").Value, ",", " ") 'strPayFrequency
                strClientNumber = Replace(rstCompany.Fields("strClientNumber").Value, ",", " ") 'strClientNumber

                strEmailAddress = Replace(rstCompany.Fields("strEmailAddress").Value, ",", " ") 'strEmailAddress
                strAccountOfficeRef = Replace(rstCompany.Fields("strAccountOfficeRef").Value, ",", " ") 'strAccountOfficeRef
                strAccountOffice = Replace(rstCompany.Fields("strAccountOffice").Value, ",", " ") 'strAccountOffice
                strEMailPassword = Replace(rstCompany.Fields("strEMailPassword").Value, ",", " ") 'strEMailPassword

                strUserDefinedLabel1 = Replace(rstCompany.Fields("strUserDefinedLabel1").Value, ",", " ") 'strUserDefinedLabel1
                strUserDefinedLabel2 = Replace(rstCompany.Fields("strUserDefinedLabel2").Value, ",", " ") 'strUserDefinedLabel2
                strUserDefinedLabel3 = Replace(rstCompany.Fields("strUserDefinedLabel3").Value, ",", " ") 'strUserDefinedLabel3
                strUserDefinedLabel4 = Replace(rstCompany.Fields("strUserDefinedLabel4").Value, ",", " ") 'strUserDefinedLabel4
                strUserDefinedLabel5 = Replace(rstCompany.Fields("strUserDefinedLabel5").Value, ",", " ") 'strUserDefinedLabel5

                strECON = Replace(rstCompany.Fields("strECON").Value, ",", " ") 'strECON
                strECONSuffix = Replace(rstCompany.Fields("strECONSuffix").Value, ",", " ")


                ' The lookup's Boolean result controls whether the enum is copied. When it returns
                ' False, engPayslipType keeps the value from an earlier row, or 0 on the first
                ' row.
                If objReport.GetReportEnumByReportKey(rstCompany.Fields("lngFKPayslipReport").Value, geObjPayslipType) Then

                    engPayslipType = geObjPayslipType
                End If

                strCOTAXUTR = Replace(rstCompany.Fields("strCOTAXUTR").Value, ",", " ")
                strSAUTR = Replace(rstCompany.Fields("strSAUTR").Value, ",", " ")

                ' A flag counts as set only when its value compares equal to True; any other value
                ' writes NO.
                If (rstCompany.Fields("blnAllowTalmevikToAssessWorkers").Value = True) Then
                    strAllowTalmevikToAssessWorkers = "YES"
                Else
                    strAllowTalmevikToAssessWorkers = "NO"
                End If

                If (rstCompany.Fields("blnPostponeAssessonStaging").Value = True) Then
                    strPostponeAssessonDutyStart = "YES"
                Else
                    strPostponeAssessonDutyStart = "NO"
                End If

                If (rstCompany.Fields("blnDefineOwnPostponementOnStaging").Value = True) Then
                    strDefineOwnPostponementOnDutyStart = "YES"
                Else
                    strDefineOwnPostponementOnDutyStart = "NO"
                End If

                If (rstCompany.Fields("blnPostponeNewEmployees").Value = True) Then
                    strPostponeNewEmployees = "YES"
                Else
                    strPostponeNewEmployees = "NO"
                End If

                If (rstCompany.Fields("blnWholeMonthPostponementOnNewEmp").Value = True) Then
                    strWholeMonthPostponementOnNewEmp = "YES"
                Else
                    strWholeMonthPostponementOnNewEmp = "NO"
                End If

                If (rstCompany.Fields("blnEnableEJPostponement").Value = True) Then
                    strEnableEJPostponement = "YES"
                Else
                    strEnableEJPostponement = "NO"
                End If

                If (rstCompany.Fields("blnWholeMonthPostponementOnEJ").Value = True) Then
                    strWholeMonthPostponementOnEJ = "YES"
                Else
                    strWholeMonthPostponementOnEJ = "NO"
                End If

                If (rstCompany.Fields("blnProRataAgreement").Value = True) Then
                    strProRataAgreement = "YES"
                Else
                    strProRataAgreement = "NO"
                End If

                ' Each stored index is passed with the pay-frequency label it belongs to (Weekly,
                ' 2-weekly, 4-weekly, Monthly). Duty-start, new-employee and EJ postponements each
                ' use the same four labels in the same order.
                strWeeklyPostponement = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngWeeklyPostponement").Value, "Weekly")
                strTwoWeeklyPostponement = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngTwoWeeklyPostponement").Value, "2-weekly")
                strFourWeeklyPostponement = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngFourWeeklyPostponement").Value, "4-weekly")
                strMonthlyPostponement = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngMonthlyPostponement").Value, "Monthly")

                strWeeklyPostponementNewEmp = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngWeeklyPostponementNewEmp").Value, "Weekly")
                strTwoWeeklyPostponementNewEmp = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngTwoWeeklyPostponementNewEmp").Value, "2-weekly")
                strFourWeeklyPostponementNewEmp = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngFourWeeklyPostponementNewEmp").Value, "4-weekly")
                strMonthlyPostponementNewEmp = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngMonthlyPostponementNewEmp").Value, "Monthly")

                strWeeklyPostponementEJ = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngWeeklyPostponementEJ").Value, "Weekly")
                strTwoWeeklyPostponementEJ = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngTwoWeeklyPostponementEJ").Value, "2-weekly")
                strFourWeeklyPostponementEJ = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngFourWeeklyPostponementEJ").Value, "4-weekly")
                strMonthlyPostponementEJ = ConvertPostponementIndexToPayPeriod(rstCompany.Fields("lngMonthlyPostponementEJ").Value, "Monthly")

                ' lngI is 0 only on the first pass, so the CRLF separator goes between rows and
                ' never before the first one.
                If lngI <> 0 Then
                    strCompanyData = strCompanyData & vbCrLf
                End If
                ' These 27 values fill header columns 1 to 27, from CompanyName through
                ' EmailPassword. lngNICMethod and lngCalculationType are written straight from the
                ' recordset, so their text is whatever the default conversion of the stored values
                ' produces.
                strCompanyData = strCompanyData & strCompanyName & "," & _
                                        strThereAddress1 & "," & _
                                        strThereAddress2 & "," & _
                                        strThereAddress3 & "," & _
                                        strThereAddress4 & "," & _
                                        strTherePostCode & "," & _
                                        strThereCountry & "," & _
                                        strTherePhone & "," & _
                                        strTaxDistrict & "," & _
                                        strTaxRef & "," & _
                                        strTaxDistrictDesc & "," & _
                                        rstCompany.Fields("lngNICMethod").Value & "," & _
                                        rstCompany.Fields("lngCalculationType").Value & "," & _
                                        strBankName & "," & _
                                        strBankSortCode & "," & _
                                        strBankBranch & "," & _
                                        strBankAccountNo & "," & _
                                        strBankAccountName & "," & _
                                        strBSocRollNo & "," & _
                                        strBOBSAutopayNo & "," & _
                                        strPayFrequency & "," & _
                                        strClientNumber & "," & _
                                        strSection & "," & _
                                        strEmailAddress & "," & _
                                        strAccountOfficeRef & "," & _
                                        strAccountOffice & "," & _
                                        strEMailPassword & ","

                ' The five user-defined labels fill columns 28 to 32, each followed by its
                ' separator.
                strCompanyData = strCompanyData & strUserDefinedLabel1 & ","
                strCompanyData = strCompanyData & strUserDefinedLabel2 & ","
                strCompanyData = strCompanyData & strUserDefinedLabel3 & ","
                strCompanyData = strCompanyData & strUserDefinedLabel4 & ","
                strCompanyData = strCompanyData & strUserDefinedLabel5 & ","

                ' This block fills columns 33 to 64. The date, pension fund, AE group, payment
                ' source and postpone-all fields are concatenated straight from the recordset
                ' without comma replacement. Dates therefore appear in the default string form of
                ' the current culture.
                strCompanyData = strCompanyData & strECON & "," & _
                                            strECONSuffix & "," & _
                                            engPayslipType & "," & _
                                            strCOTAXUTR & "," & _
                                            strSAUTR & "," & _
                                            rstCompany.Fields("dtmDutyStart").Value & "," & _
                                            rstCompany.Fields("strPensionFundName").Value & "," & _
                                            strAllowTalmevikToAssessWorkers & "," & _
                                            rstCompany.Fields("strAEGroup").Value & "," & _
                                            rstCompany.Fields("strPaymentSource").Value & "," & _
                                            strPostponeAssessonDutyStart & "," & _
                                            strWeeklyPostponement & "," & _
                                            strTwoWeeklyPostponement & "," & _
                                            strFourWeeklyPostponement & "," & _
                                            strMonthlyPostponement & "," & _
                                            strDefineOwnPostponementOnDutyStart & "," & _
                                            rstCompany.Fields("dtmDelayAssessmentDate").Value & "," & _
                                            strPostponeNewEmployees & "," & _
                                            strWeeklyPostponementNewEmp & "," & _
                                            strTwoWeeklyPostponementNewEmp & "," & _
                                            strFourWeeklyPostponementNewEmp & "," & _
                                            strMonthlyPostponementNewEmp & "," & _
                                            strWholeMonthPostponementOnNewEmp & "," & _
                                            rstCompany.Fields("lngPostponeAllNewEmps").Value & "," & _
                                            strEnableEJPostponement & "," & _
                                            strWeeklyPostponementEJ & "," & _
                                            strTwoWeeklyPostponementEJ & "," & _
                                            strFourWeeklyPostponementEJ & "," & _
                                            strMonthlyPostponementEJ & "," & _
                                            strWholeMonthPostponementOnEJ & "," & _
                                            rstCompany.Fields("lngPostponeAllEJs").Value & "," & _
                                            strProRataAgreement

                ' PayPeriodPRPType is the 65th column and the only one added with a leading comma,
                ' because the block above ends without a trailing separator.
                strCompanyData = strCompanyData & "," & rstCompany.Fields("lngenmPayPeriodPRPType").Value
                ' Trimming removes a final comma left when the last value renders empty. In that
                ' case the row has one column fewer than the header's 65.
                If RightString(strCompanyData, 1) = "," Then
                    strCompanyData = LeftString(strCompanyData, Len(strCompanyData) - 1)
                End If

                ' The cursor advances before the counter increments, so after the loop lngI equals
                ' the number of rows processed.
                rstCompany.MoveNext()
                lngI = lngI + 1
            End While
        End If

        ' The header supplies the only line break before the first row, so header and data can be
        ' joined directly.
        strCompanyExport = strCompanyHeader & strCompanyData

        ' The function's result is whatever PrintVPRecord returns for the whole text and the
        ' target path.
        CompanyCSVExport = PrintVPRecord(strCompanyExport, vstrFilePath)

        ' The count is appended to the label's existing text, so repeated exports on the same form
        ' accumulate their messages, for example "2 Companys Created. ".
        lblInfo.Text = lblInfo.Text & lngI & " Companys Created. " & vbCrLf

        ' The normal cursor is restored here only on the success path, after the file has been
        ' written.
        Cursor.Current = Cursors.Default

        Exit Function

ErrHand:
        With Err
            ' Only errors whose source is the bare "NORSAVEL" are relabelled with this routine's
            ' name. Other sources pass through unchanged, so the caller still sees where a deeper
            ' error began.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCSVEmployeeImport.CompanyCSVExport"
            ' Raising again keeps the original number and description, so the caller receives the
            ' same error with, at most, a more specific source.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


#End Region

End Class
