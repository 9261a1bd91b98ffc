' Reads two kinds of payroll XML submission with a forward-only XmlTextReader, choosing what to do
' with each node by its element name, and rejects a document whose Class text or RelatedTaxYear
' text is not what the method expects. ImportEPSFile finds the company named by the document's
' Keys, fills an end-of-year totals entity with the recovery and compensation amounts, and then
' inserts or updates it inside a transaction. CreateLiabilitySpreadsheet gathers per-employee
' values into comma-separated rows and writes them beside the input file with a .csv extension.
' Both methods show a wait cursor, set the passed progress bar to its maximum, report through the
' message helpers and the form's lblInfo label, and on any runtime error close the reader and
' raise the error again.
Imports System.Windows.Forms.Application
Imports System.Xml
Imports VELRERIX

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the totals record was saved and the transaction committed. It returns
    ''' False on an early exit for a wrong year or class, when no company matches, or when any
    ''' transaction step fails.
    ''' </summary>
    Private Function ImportEPSFile(ByVal vstrFilePath As String, ByRef rprgEmployeeImport As System.Windows.Forms.ProgressBar, _
                                            ByRef rlblInfo As System.Windows.Forms.Label) As Boolean

        Dim objClsEoytotals As clsEoytotals
        ' Chooses insert (no totals row yet for the company) or update (an existing row was
        ' loaded) when saving.
        Dim mblnlAddEoyTotalToDB As Boolean
        Dim blnEoyTotalFound As Boolean
        ' The Keys end tag reports the same Name as its start tag, so this flag makes sure only
        ' the first Keys start tag is parsed.
        Dim blnKeysProcessed As Boolean
        Dim mblnIsEPS As Boolean
        Dim strName As String
        Dim strEmployeeRef As String
        Dim mlngPKTaxDistrict As Long
        ' Despite its name, True means "so far successful". It is overwritten after the loop and
        ' becomes the return value.
        Dim blnRollback As Boolean
        Dim lngFKCompany As Long
        Dim strSQL As String
        Dim mobjrsLegacyCompany As New ADODB.Recordset
        Dim strTaxref As String
        Dim objClsTaxDistricts As clsTaxDistricts
        Dim objClsTaxDistrict As clsTaxDistrict
        Dim objClsCompany As clsCompany
        Dim objClsEOYTotal As clsEOYTotal
        Dim objXMLReader As System.Xml.XmlTextReader
        Dim strMsg As String = ""

        Dim mrsLegacyCompany As ADODB.Recordset

        objClsCompany = New clsCompany
        strName = ""
        objClsTaxDistricts = New clsTaxDistricts
        objClsTaxDistrict = New clsTaxDistrict
        mrsLegacyCompany = New ADODB.Recordset
        objClsEoytotals = New clsEoytotals
        ' Created up front so the recovery cases always have an object to write into, even before
        ' or without a matched company. It is saved only when blnEoyTotalFound is set.
        objClsEOYTotal = New clsEOYTotal
        mblnlAddEoyTotalToDB = False
        On Error GoTo ErrLabel
        blnRollback = True

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        lblInfo.Text = ""
        objXMLReader = New XmlTextReader(vstrFilePath)
        ' With no resolver, external resources such as DTDs referenced by the document are not
        ' fetched.
        objXMLReader.XmlResolver = Nothing
        ' Start tags, end tags and text nodes all pass through here. Text nodes have an empty Name
        ' and fall to Case Else.
        While objXMLReader.Read()

            Select Case objXMLReader.Name
                ' Only the text "17-18" is accepted, built from "1718" by substring. Any other
                ' year exits before a transaction is opened, so the function returns False.
                Case "RelatedTaxYear"
                    ' This pattern repeats in every case: the first Read lands on the element's
                    ' text node, and the second Read steps onto its end tag so the loop continues
                    ' after the element.
                    objXMLReader.Read()
                    strEmployeeRef = objXMLReader.Value
                    objXMLReader.Read()
                    If strEmployeeRef <> "1718".Substring(0, 2) & "-" & "1718".Substring(2, 2) Then
                        DisplayWarningMessage("FPS XML is for year " & strEmployeeRef)
                        objXMLReader.Close()
                        Exit Function
                    End If
                Case "Class"
                    objXMLReader.Read()
                    ' A substring test, so any Class text containing EPS passes.
                    mblnIsEPS = objXMLReader.Value.Contains("EPS")
                    objXMLReader.Read()
                    If mblnIsEPS = False Then
                        DisplayWarningMessage("XML is not a EPS XML Document")
                        objXMLReader.Close()
                        Exit Function
                    End If
                Case "Keys"
                    If blnKeysProcessed = True Then
                        Exit Select
                    End If
                    ' Two reads from the Keys start tag are expected to reach the text of its
                    ' first child. If no tax district's TaxDistrict matches that text,
                    ' mlngPKTaxDistrict stays 0 and the company query below searches for district
                    ' 0.
                    objXMLReader.Read()
                    objXMLReader.Read()
                    strEmployeeRef = objXMLReader.Value
                    If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.QBothFields, objClsTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.QNoSort) Then
                        For Each objClsTaxDistrict In objClsTaxDistricts.CollectionObj
                            If objClsTaxDistrict.TaxDistrict = strEmployeeRef Then
                                mlngPKTaxDistrict = objClsTaxDistrict.PKTaxDistrict
                                Exit For
                            End If
                        Next
                    End If
                    ' Three more reads pass the first key's end tag and the next key's start tag,
                    ' reaching the text used as the tax reference. This relies on that exact node
                    ' order.
                    objXMLReader.Read()
                    objXMLReader.Read()
                    objXMLReader.Read()
                    strTaxref = objXMLReader.Value
                    objXMLReader.Read()

                    blnKeysProcessed = True

                    ' Single quotes in the reference are doubled, so O'X becomes O''X inside the
                    ' SQL literal. The district key is numeric and is concatenated as is.
                    strSQL = "select lngPKCompany from tblcompany where lngFKTaxDistrict = " & mlngPKTaxDistrict & " and strTaxRef = '" & strTaxref.Replace("'", "''") & "'"
                    mrsLegacyCompany = New ADODB.Recordset
                    ' This result does not decide the save, because blnRollback is reassigned
                    ' after the loop.
                    blnRollback = gobjVELRERIX.TorteTecSelectRecordset(strSQL, mrsLegacyCompany, ADODB.LockTypeEnum.adLockReadOnly)

                    ' BOF and EOF together mean an empty result. Otherwise only the first row's
                    ' company key is used.
                    If Not (mrsLegacyCompany.BOF And mrsLegacyCompany.EOF) Then
                        lngFKCompany = mrsLegacyCompany.Fields("lngPKCompany").Value
                        objClsEoytotals = New clsEoytotals
                        If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", lngFKCompany, objClsEoytotals, "") Then
                            ' With no totals row, a new one is built for month 1 and flagged for
                            ' insert. Otherwise the first item of the collection is loaded and
                            ' later updated in place.
                            If objClsEoytotals.Count = 0 Then
                                objClsEOYTotal = New clsEOYTotal
                                objClsEOYTotal.FKCompany = lngFKCompany
                                objClsEOYTotal.MonthNumber = 1
                                mblnlAddEoyTotalToDB = True
                            Else
                                objClsEOYTotal = objClsEoytotals.Item(1)
                                mblnlAddEoyTotalToDB = False
                            End If
                            ' Set only when the FK lookup call succeeds. If that call fails,
                            ' nothing is saved and strMsg stays empty, so the user sees "No
                            ' records Imported."
                            blnEoyTotalFound = True

                        End If
                    Else
                        ' Kept until the end of the method and shown instead of the generic
                        ' message.
                        strMsg = "Tax ref in EPS does not match any existing companies."

                    End If

                Case "SMPRecovered"
                    objXMLReader.Read()
                    ' The element's text is assigned directly, and any conversion is left to the
                    ' property's type. The cases below work the same way.
                    objClsEOYTotal.SMPRecovery = (objXMLReader.Value)
                    objXMLReader.Read()
                Case "SSPRecovered"
                    objXMLReader.Read()
                    objClsEOYTotal.SSPRecovery = (objXMLReader.Value)
                    objXMLReader.Read()
                Case "OSPPRecovered"
                    objXMLReader.Read()
                    objClsEOYTotal.OSPPRecovery = (objXMLReader.Value)
                    objXMLReader.Read()
                Case "SAPRecovered"
                    objXMLReader.Read()
                    objClsEOYTotal.SAPRecovery = (objXMLReader.Value)
                    objXMLReader.Read()
                Case "ASPPRecovered"
                    objXMLReader.Read()
                    objClsEOYTotal.ASPPRecovery = (objXMLReader.Value)
                    objXMLReader.Read()
                Case "NICCompensationOnSMP"
                    objXMLReader.Read()
                    objClsEOYTotal.SMPNIComp = (objXMLReader.Value)
                    objXMLReader.Read()
                Case "NICCompensationOnOSPP"
                    objXMLReader.Read()
                    objClsEOYTotal.OSPPCompensation = (objXMLReader.Value)
                    objXMLReader.Read()
                Case "NICCompensationOnSAP"
                    objXMLReader.Read()
                    objClsEOYTotal.SAPNIComp = (objXMLReader.Value)
                    objXMLReader.Read()
                Case "CISDeductionsSuffered"
                    objXMLReader.Read()
                    objClsEOYTotal.CISDeductions = (objXMLReader.Value)
                    objXMLReader.Read()
                Case "NICsHoliday"
                    objXMLReader.Read()
                    objClsEOYTotal.NICHoliday = (objXMLReader.Value)
                    objXMLReader.Read()
                Case Else
                    ' Non-matching nodes, including text nodes and end tags, need no work.
                    Continue While
            End Select

        End While



        objXMLReader.Close()
        ' A transaction is opened only when there is a record to save. With nothing found,
        ' blnRollback becomes False and the save steps are skipped.
        If blnEoyTotalFound Then
            blnRollback = gobjVELRERIX.TorteTecBeginTransaction()
        Else
            blnRollback = False
        End If
        ' Reached only when BeginTransaction failed. A rollback is then attempted, and a failure
        ' there replaces the message.
        If blnRollback = False And blnEoyTotalFound Then
            If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                strMsg = "Failed to rollback the transaction"
                blnRollback = False
            End If

        End If

        If blnRollback Then
            If mblnlAddEoyTotalToDB Then
                ' Insert is used for a newly built totals row, update for one loaded from the
                ' database.
                blnRollback = gobjVELRERIX.TorteTecInsertEntity("EoyTotal", objClsEOYTotal, -1)
            Else
                blnRollback = gobjVELRERIX.TorteTecUpdateEntity("EoyTotal", objClsEOYTotal)
            End If
        End If
        ' Commit runs only after the insert or update reported success.
        If blnRollback Then
            If Not gobjVELRERIX.TorteTecCommitTransaction Then
                strMsg = "Failed to commit transaction"
                blnRollback = False

            End If


        End If


        ' The bar is not advanced during parsing. It jumps straight to full when the work is done.
        rprgEmployeeImport.Value = rprgEmployeeImport.Maximum


        If blnRollback Then
            lblInfo.Text = lblInfo.Text & " EPS Imported. " & Chr(13) & Chr(10)
            DisplayInformationMessage(" EPS Imported.")

        Else

            If strMsg.Length > 0 Then
                DisplayInformationMessage(strMsg)
            Else
                DisplayInformationMessage("No records Imported.")
            End If

        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Return blnRollback

' Reached only through On Error, because the normal path returns above.
ErrLabel:
        If objXMLReader IsNot Nothing Then objXMLReader.Close()

        With Err()

            ' When the error source is the generic NORSAVEL name (compared in upper case), it is
            ' replaced with this method's name so the caller can see where the error was raised.
            ' Raise then passes the original number and description upward.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.ImportEPSFile"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    ''' <summary>
    ''' Produces a liability CSV from a document whose Class contains FPS, writing it to the input
    ''' path with the extension changed to csv. It returns False only when writing the file fails or
    ''' an early exit occurs. The count of employees in the final message is derived from
    ''' EmployeeDetails tags.
    ''' </summary>
    Private Function CreateLiabilitySpreadsheet(ByVal vstrFilePath As String, ByRef rprgEmployeeImport As System.Windows.Forms.ProgressBar, _
                                            ByRef rlblInfo As System.Windows.Forms.Label) As Boolean

        ' Set at the first EmployeeDetails tag and never cleared. Names that appear before it are
        ' ignored.
        Dim blnInEmployee As Boolean
        Dim dblEmpeeContribnsYTD As Double
        Dim dblTotalTax As Double
        Dim intEmployeeDetailsCount As Integer
        Dim blnIsFPS As Boolean
        Dim blnResult As Boolean
        Dim dblEmpeeContribns As Double
        Dim dblStudentLoanRecovered As Double
        Dim strStudentLoansTD As String
        Dim dblTaxablePay As Double
        Dim dblTaxDeducted As Double
        Dim dblTotalEmpNIC As Double
        Dim dblTotalEmpNICYTD As Double
        Dim intEmployeeCount As Integer
        Dim objXMLReader As System.Xml.XmlTextReader
        Dim strForename As String
        Dim strLeavingDate As String
        Dim strMsg As String = ""
        Dim strPayFreq As String
        Dim strPayFrequency As String
        Dim strPayId As String
        Dim strPeriodNo As String
        Dim strPeriodsCovered As String
        Dim strPaymentDate As String
        Dim strTaxYear As String
        Dim strStartDate As String
        Dim strStartDec As String
        Dim strSurname As String = ""

        strForename = ""
        strStartDate = ""
        dblTotalEmpNICYTD = 0
        strPayId = ""
        strStartDec = ""
        ' Defaults to the string "0", so an employee with no StudentLoansTD element gets 0 rather
        ' than 0.00 in that column.
        strStudentLoansTD = CStr(0)
        strLeavingDate = ""
        Dim strCSV As String = ""
        strPayFreq = ""
        strPaymentDate = ""
        strPeriodNo = ""
        strPeriodsCovered = ""
        dblTaxDeducted = 0
        dblTotalEmpNIC = 0
        dblEmpeeContribns = 0
        strPayFrequency = ""
        dblStudentLoanRecovered = 0
        dblTaxablePay = 0
        On Error GoTo ErrLabel
        blnResult = True

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        lblInfo.Text = ""
        objXMLReader = New XmlTextReader(vstrFilePath)
        objXMLReader.XmlResolver = Nothing
        While objXMLReader.Read()

            Select Case objXMLReader.Name
                Case "Class"
                    objXMLReader.Read()
                    blnIsFPS = objXMLReader.Value.Contains("FPS")
                    objXMLReader.Read()
                    If blnIsFPS = False Then
                        DisplayWarningMessage("XML is not a FPS XML Document")
                        objXMLReader.Close()
                        Exit Function
                    End If
                Case "RelatedTaxYear"
                    objXMLReader.Read()
                    strTaxYear = objXMLReader.Value
                    objXMLReader.Read()
                    ' Both "17-18" and "16-17" are accepted. Any other RelatedTaxYear text stops
                    ' the method with a warning.
                    If Not (strTaxYear = "1718".Substring(0, 2) & "-" & "1718".Substring(2, 2)) And Not (strTaxYear = "1617".Substring(0, 2) & "-" & "1617".Substring(2, 2)) Then
                        DisplayWarningMessage("FPS XML is for year " & strTaxYear)
                        objXMLReader.Close()
                        Exit Function
                    End If
                Case "Fore"
                    objXMLReader.Read()
                    ' Only the first Fore seen for each employee is kept, because strForename is
                    ' cleared only when a row is written. A second forename element is ignored.
                    If blnInEmployee And strForename.Length = 0 Then
                        strForename = objXMLReader.Value
                    End If
                    objXMLReader.Read()
                Case "Sur"
                    objXMLReader.Read()
                    ' Unlike forenames, the last Sur inside an employee overwrites any earlier
                    ' one.
                    If blnInEmployee Then
                        strSurname = objXMLReader.Value
                    End If
                    objXMLReader.Read()
                Case "PayId"
                    objXMLReader.Read()
                    strPayId = objXMLReader.Value
                    objXMLReader.Read()
                Case "TotalTax"
                    objXMLReader.Read()
                    ' Rounds to two decimals by formatting and parsing back. For example, "12.347"
                    ' becomes "12.35" and then 12.35, and "12.3" stays 12.3.
                    dblTotalTax = CDbl(Format(CDbl(objXMLReader.Value), "################0.00"))
                    objXMLReader.Read()
                Case "StartDate"
                    objXMLReader.Read()
                    strStartDate = objXMLReader.Value
                    objXMLReader.Read()
                Case "TotalEmpNICYTD"
                    objXMLReader.Read()
                    dblTotalEmpNICYTD = CDbl(Format(CDbl(objXMLReader.Value), "################0.00"))
                    objXMLReader.Read()
                Case "EmpeeContribnsYTD"
                    objXMLReader.Read()
                    dblEmpeeContribnsYTD = CDbl(Format(CDbl(objXMLReader.Value), "################0.00"))
                    objXMLReader.Read()
                ' TotalEmpNIC and TotalEmpNICInPd both write this variable, so whichever comes
                ' later in the document is what reaches the row. The same holds for EmpeeContribns
                ' and EmpeeContribnsInPd.
                Case "TotalEmpNIC"
                    objXMLReader.Read()
                    dblTotalEmpNIC = CDbl(Format(CDbl(objXMLReader.Value), "################0.00"))
                    objXMLReader.Read()
                Case "EmpeeContribns"
                    objXMLReader.Read()
                    dblEmpeeContribns = CDbl(Format(CDbl(objXMLReader.Value), "################0.00"))
                    objXMLReader.Read()
                Case "StartDec"
                    objXMLReader.Read()
                    strStartDec = objXMLReader.Value
                    objXMLReader.Read()
                Case "LeavingDate"
                    objXMLReader.Read()
                    strLeavingDate = objXMLReader.Value
                    objXMLReader.Read()
                Case "StudentLoansTD"
                    objXMLReader.Read()
                    ' Kept as formatted text rather than a number and written to the row
                    ' unchanged.
                    strStudentLoansTD = Format(CDbl(objXMLReader.Value), "################0.00")
                    objXMLReader.Read()
                Case "PayFreq"
                    objXMLReader.Read()
                    strPayFreq = objXMLReader.Value
                    ' Turns the pay frequency code into readable text. IO, IR and any unlisted
                    ' code all become Monthly.
                    Select Case strPayFreq
                        Case "W1"
                            strPayFrequency = "Weekly"
                        Case "W2"
                            strPayFrequency = "2-weekly"
                        Case "W4"
                            strPayFrequency = "4-weekly"
                        Case "M1"
                            strPayFrequency = "Monthly"
                        Case "M3"
                            strPayFrequency = "Quarterly"
                        Case "M6"
                            strPayFrequency = "Half-Yearly"
                        Case "MA"
                            strPayFrequency = "Annual"
                        Case "IO", "IR"
                            strPayFrequency = "Monthly"
                        Case Else
                            strPayFrequency = "Monthly"
                    End Select
                    objXMLReader.Read()
                Case "PmtDate"
                    objXMLReader.Read()
                    strPaymentDate = objXMLReader.Value
                    objXMLReader.Read()
                ' WeekNo and MonthNo share strPeriodNo, so the later element in the document wins.
                Case "WeekNo"
                    objXMLReader.Read()
                    strPeriodNo = objXMLReader.Value
                    objXMLReader.Read()
                Case "MonthNo"
                    objXMLReader.Read()
                    strPeriodNo = objXMLReader.Value
                    objXMLReader.Read()
                Case "PeriodsCovered"
                    objXMLReader.Read()
                    strPeriodsCovered = objXMLReader.Value
                    objXMLReader.Read()
                Case "TaxDeductedOrRefunded"
                    objXMLReader.Read()
                    dblTaxDeducted = CDbl(Format(CDbl(objXMLReader.Value), "################0.00"))
                    objXMLReader.Read()
                Case "TotalEmpNICInPd"
                    objXMLReader.Read()
                    dblTotalEmpNIC = CDbl(Format(CDbl(objXMLReader.Value), "################0.00"))
                    objXMLReader.Read()
                Case "EmpeeContribnsInPd"
                    objXMLReader.Read()
                    dblEmpeeContribns = CDbl(Format(CDbl(objXMLReader.Value), "################0.00"))
                    objXMLReader.Read()
                Case "StudentLoanRecovered"
                    objXMLReader.Read()
                    dblStudentLoanRecovered = CDbl(Format(CDbl(objXMLReader.Value), "################0.00"))
                    objXMLReader.Read()
                Case "TaxablePay"
                    objXMLReader.Read()
                    dblTaxablePay = CDbl(Format(CDbl(objXMLReader.Value), "################0.00"))
                    objXMLReader.Read()
                Case "EmployeeDetails"
                    blnInEmployee = True
                    intEmployeeDetailsCount = intEmployeeDetailsCount + 1
                    ' EmployeeDetails is counted on both its start and end tags, since Name is the
                    ' same for each, so every employee adds two. An odd count above 2 means the
                    ' next employee has just started, and the values gathered so far belong to the
                    ' previous one. For example, counts 1 and 2 are the first employee's tags, and
                    ' count 3 writes that employee's row. 3 Mod 2 is 1, while an even count such
                    ' as 4 gives 0.
                    If intEmployeeDetailsCount > 2 Then
                        If intEmployeeDetailsCount Mod 2 = 1 Then
                            ' Each row has 19 comma-separated fields in a fixed order and ends
                            ' with CR LF. No header row is written, and values are not quoted. The
                            ' amount format has no thousands separator, so no comma appears inside
                            ' an amount.
                            strCSV = strCSV & strSurname & "," & strForename & "," & strPayId & "," & strStartDate & "," & strStartDec & "," & _
                                     Format(dblTotalTax, "################0.00") & "," & strStudentLoansTD & "," & _
                                     Format(dblTotalEmpNICYTD, "################0.00") & "," & Format(dblEmpeeContribnsYTD, "################0.00") & "," & _
                                     strLeavingDate & "," & strPayFrequency & "," & strPaymentDate & "," & strPeriodNo & "," & strPeriodsCovered & "," & _
                                     Format(dblTaxDeducted, "################0.00") & "," & Format(dblStudentLoanRecovered, "################0.00") & "," & _
                                     Format(dblTotalEmpNIC, "################0.00") & "," & Format(dblEmpeeContribns, "################0.00") & "," & _
                                     Format(dblTaxablePay, "################0.00") & Chr(13) & Chr(10)
                            ' Every field is cleared so that the next employee, if it lacks an
                            ' element, gets a blank or zero instead of the previous employee's
                            ' value.
                            strSurname = ""
                            strForename = ""
                            strStartDate = ""
                            dblEmpeeContribnsYTD = 0
                            dblTotalTax = 0
                            dblTotalEmpNICYTD = 0
                            strPayId = ""
                            strStartDec = ""
                            strStudentLoansTD = CStr(0)
                            strLeavingDate = ""
                            strPayFrequency = ""
                            strPaymentDate = ""
                            strPeriodNo = ""
                            strPeriodsCovered = ""
                            dblTaxDeducted = 0
                            dblTotalEmpNIC = 0
                            dblEmpeeContribns = 0
                            strStudentLoansTD = CStr(0)
                            dblStudentLoanRecovered = 0
                            dblTaxablePay = 0
                        End If
                    End If
            End Select

        End While

        objXMLReader.Close()
        ' For example, pay.xml becomes pay.csv in the same folder.
        vstrFilePath = System.IO.Path.ChangeExtension(vstrFilePath, "csv")
        ' The last employee has no following EmployeeDetails start tag to trigger its row, so it
        ' is appended here. A count of 0 or 1 writes no file and leaves blnResult True.
        If intEmployeeDetailsCount > 1 Then
            strCSV = strCSV & strSurname & "," & strForename & "," & strPayId & "," & strStartDate & "," & strStartDec & "," & _
                     Format(dblTotalTax, "################0.00") & "," & strStudentLoansTD & "," & _
                     Format(dblTotalEmpNICYTD, "################0.00") & "," & Format(dblEmpeeContribnsYTD, "################0.00") & "," & _
                     strLeavingDate & "," & strPayFrequency & "," & strPaymentDate & "," & strPeriodNo & "," & strPeriodsCovered & "," & _
                     Format(dblTaxDeducted, "################0.00") & "," & Format(dblStudentLoanRecovered, "################0.00") & "," & _
                     Format(dblTotalEmpNIC, "################0.00") & "," & Format(dblEmpeeContribns, "################0.00") & "," & _
                     Format(dblTaxablePay, "################0.00") & Chr(13) & Chr(10)
            ' The result of writing the file decides both the return value and which message is
            ' shown.
            blnResult = PrintVPRecord(strCSV, vstrFilePath)
        End If

        ' Integer division by the two tags per employee. For example, 6 tags give 3 employees and
        ' 7 give 3.
        intEmployeeCount = intEmployeeDetailsCount \ 2
        If Not blnResult Then
            strMsg = "Failed to write " & vstrFilePath
        End If

        rprgEmployeeImport.Value = rprgEmployeeImport.Maximum

        If blnResult Then
            ' Uses singular wording for exactly one employee. Any other count, including 0, uses
            ' the plural form.
            If intEmployeeCount = 1 Then
                lblInfo.Text = lblInfo.Text & "1 Employee Created. " & Chr(13) & Chr(10)
                DisplayInformationMessage("1 Employee Created.")
            Else
                lblInfo.Text = lblInfo.Text & intEmployeeCount & " Employees Created. " & Chr(13) & Chr(10)
                DisplayInformationMessage(intEmployeeCount & " Employees Created.")
            End If
        Else
            If strMsg.Length > 0 Then
                DisplayInformationMessage(strMsg)
            Else
                DisplayInformationMessage("No records Created.")
            End If
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Return blnResult

' Same cleanup as in ImportEPSFile: the reader is closed, a NORSAVEL source is renamed to this
' method, and the error is raised again.
ErrLabel:
        If objXMLReader IsNot Nothing Then objXMLReader.Close()

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.CreateLiabilitySpreadsheet"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function


End Class
