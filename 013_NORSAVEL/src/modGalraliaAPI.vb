Option Explicit On


''' <summary>
''' All calls on the GBAAPI objects are late-bound through Object. The open connection is shared
''' through modDeclarations.gobjGlobalData.GalraliaGBA.
''' </summary>
Module modGalraliaAPI

    ' code module : modGalraliaAPI. Purpose : To hold API declerations & supporting functions

    ' module level constants.
    Private Const mstr_MODULE_NAME As String = "modGalraliaAPI"

    ''' <summary>
    ''' Returns True only when openconnection returns 1. Every other result shows a message box that
    ''' starts with the server, instance and database IDs.
    ''' </summary>
    Public Function ConnectToGALRALIADatabase(ByVal vstrServerName As String, _
                                            ByVal vstrInstance As String, _
                                            ByVal vintSystemDatabaseID As Integer, _
                                            ByVal vintCompanyDatabaseID As Integer, _
                                            ByRef robjGBA As Object) As Boolean

        'PURPOSE: Connect to the GALRALIA database through the Gold API.
        'PARAMETERS: vstrServerName - Server Name for the GALRALIA database server
        '            vstrInstance - Instance name for the GALRALIA database server
        '            vintSystemDatabaseID - The GALRALIA system database to be used
        '            vintCompanyDatabaseID - The GALRALIA company database to be used
        '            robjGBA - an object to store the GBAAPI.GBA object

        Dim intret As Integer
        Dim lobjConnectInfo As Object
        Dim ErrorMessage As String = ""

        Try

            ' DoEvents lets the status form paint before the blocking COM calls.
            frmStatus.txtMsg.Text = ControlChars.CrLf & "Connecting to Company Database: " & vintCompanyDatabaseID.ToString & " within the GALRALIA Business Software." & ControlChars.CrLf & ControlChars.CrLf & "Please wait..."
            frmStatus.Show()
            Application.DoEvents()

            ' The caller's reference is set before connecting, so it holds a GBA object even when
            ' the connection fails. It stays unchanged only if creation itself throws.
            robjGBA = CreateObject("GBAAPI.GBA")

            'Connectinfo " contains the necessary information for logging in
            'example of login with SSPI enabled.
            lobjConnectInfo = CreateObject("gbaapi.connectinfo")
            lobjConnectInfo.setconnectbasicinfo(vstrServerName, vstrInstance, vintSystemDatabaseID, vintCompanyDatabaseID)

            'set PartialInit to false. This will mean that the database will be fully loaded
            'DOT NOT CHANGE this value, otherwise TALMEVIK will not work 100% correctly
            'This value has been agreed withGALRALIA
            lobjConnectInfo.PartialInit = False

            'Connect to company database
            intret = robjGBA.openconnection(lobjConnectInfo)

            'Default value
            ConnectToGALRALIADatabase = False

            ' A return code not listed below leaves only the connection details in the message.
            Select Case intret
                Case 1
                    ' successful login
                    ConnectToGALRALIADatabase = True
                Case 0
                    ' error 0, failed with undefined error.
                    ErrorMessage = "Error 0, Failed with undefined error."
                Case -100
                    ' error -100, wrong login info.
                    ErrorMessage = "Error -100, Unauthenticated."
                Case -101
                    ' error -101, failed to find SQL Server.
                    ErrorMessage = "Error -101, SQL Server not found."
                Case -102
                    ' error -102, invalid database version.
                    ErrorMessage = "Error -102, Invalid database version."
                Case -103
                    ' error -103, failed to open Company database
                    ErrorMessage = "Error -103, Error opening company database."
                Case -104
                    ' Database not upgraded
                    ErrorMessage = "Error -104, Database not upgraded."
                Case -105
                    ' Database currently in upgrade
                    ErrorMessage = "Error -105, The database is currently in upgrade."
            End Select

            'Append GALRALIA connection information to error string
            ErrorMessage = "Server: " & vstrServerName & _
                           ", Instance: " & vstrInstance & _
                           ", System Database ID: " & CStr(vintSystemDatabaseID) & _
                           ", Company Database ID: " & CStr(vintCompanyDatabaseID) & ControlChars.CrLf & ControlChars.CrLf & _
                           ErrorMessage

            If ConnectToGALRALIADatabase = False Then
                MsgBox(ErrorMessage, MsgBoxStyle.Information, "Could not connect to GALRALIA Database")
            End If

            Exit Function

        Catch ex As Exception
            'Append GALRALIA connection information to error string
            ErrorMessage = "Server: " & vstrServerName & _
                           ", Instance: " & vstrInstance & _
                           ", System Database ID: " & vintSystemDatabaseID & _
                           ", Company Database ID: " & vintCompanyDatabaseID

            ' When present, the inner exception's full text is shown, because it carries the more
            ' useful detail.
            If ex.InnerException Is Nothing Then
                MsgBox(ErrorMessage & ControlChars.CrLf & ControlChars.CrLf & ex.Message.ToString, MsgBoxStyle.Information, "Could not connect to GALRALIA Database")
            Else
                MsgBox(ErrorMessage & ControlChars.CrLf & ControlChars.CrLf & ex.InnerException.ToString, MsgBoxStyle.Information, "Could not connect to GALRALIA Database")
            End If
        Finally
            ' The status form is closed on every path, including the early Exit Function.
            frmStatus.Close()
            Application.DoEvents()
            lobjConnectInfo = Nothing
            ConnectToGALRALIADatabase = ConnectToGALRALIADatabase
        End Try


    End Function

    ''' <summary>
    ''' Creates the employee, or updates the one with this EMPID2, and returns whether Save gave a
    ''' non-zero reference.
    ''' </summary>
    Public Function UpdateGALRALIAEmployee(ByVal vobjTALMEVIKEmployee As VELRERIX.clsEmployee, _
                                        ByVal vstrServerName As String, _
                                        ByVal vstrInstance As String, _
                                        ByVal vintSystemDatabaseID As Integer, _
                                        ByVal vintCompanyDatabaseID As Integer, _
                                        ByVal vstrEmpID2 As String) As Boolean

        'PURPOSE: Update GALRALIA employee details
        'PARAMETERS: vobjTALMEVIKEmployee - TALMEVIK Employee Object
        '            vstrServerName - Server Name for the GALRALIA database server
        '            vstrInstance - Instance name for the GALRALIA database server
        '            vintSystemDatabaseID - The GALRALIA system database to be used
        '            vintCompanyDatabaseID - The GALRALIA company database to be used
        '            vstrEmpID2 - The GALRALIA employee ID

        Dim lngRecordReference As Long
        Dim lngGBARecordReference As Integer
        Dim objGBA, objGBAEmployee As Object
        Dim lrsEmployee As ADODB.Recordset
        Dim strAPIMsg As String
        Dim strSQL As String
        Dim ErrorMessage As String = ""

        strSQL = ""

        Try
            'Get the GBA object
            objGBA = modDeclarations.gobjGlobalData.GalraliaGBA

            ' Without a connection nothing is written and False is returned with no message.
            If Not objGBA Is Nothing Then
                'Create an employee object in GBA
                objGBAEmployee = CreateObject("gbaapi.CEmployee")
                objGBAEmployee.newinit(objGBA)

                ' Single quotes are doubled so that the ID stays inside the SQL literal; for
                ' example, O'Neil is sent as 'O''Neil'.
                strSQL = "select * from g_emp where EMPID2 = '" & Replace(vstrEmpID2, "'", "''") & "'"

                'check if the employee already exists, if yes then get its record
                lrsEmployee = New ADODB.Recordset
                lrsEmployee = objGBA.ExecuteQuery(strSQL, "", "ADORS", 1)

                ' BOF and EOF both true means no employee has this EMPID2, so a new record is
                ' created.
                If lrsEmployee.BOF And lrsEmployee.EOF = True Then
                    lngRecordReference = objGBAEmployee.CreateNew

                Else
                    lrsEmployee.MoveFirst()
                    ' If several rows share the EMPID2, only the first one is updated.
                    lngGBARecordReference = CInt(lrsEmployee.Fields("EMPID").Value)
                    lngRecordReference = objGBAEmployee.get(lngGBARecordReference)

                End If

                With vobjTALMEVIKEmployee

                    objGBAEmployee.EmpID2 = CStr(vstrEmpID2)
                    objGBAEmployee.Firstname = .Forenames
                    objGBAEmployee.Surname = .Surname

                    'Payroll admin - default value
                    objGBAEmployee.Data15 = CInt(1)

                    'Department - default value
                    objGBAEmployee.JobTitle = CInt(0)
                    'Start & Leave Date
                    objGBAEmployee.StartDate = .JoinDate
                    objGBAEmployee.LeavingDate = .LeaveDate

                    'Last updated by
                    objGBAEmployee.UserID = 1

                    'Gender
                    If .Gender = 0 Then
                        ' Gender 0 maps to 1; every other value maps to 2.
                        objGBAEmployee.Gender = CInt(1)
                    Else
                        objGBAEmployee.Gender = CInt(2)
                    End If

                    'Inactive flag
                    objGBAEmployee.Inactive = CBool(False)

                    'Customer service agent - default value
                    objGBAEmployee.IsCustomerServiceAgent = CBool(False)

                    'Contact Numbers & fax
                    objGBAEmployee.Telephone = .PhoneNumber
                    ' These fields are blanked on every call, so values held in the accounting
                    ' package are overwritten.
                    objGBAEmployee.MobilePhone1 = CStr("")
                    objGBAEmployee.MobilePhone2 = CStr("")
                    objGBAEmployee.HomeTelephone = CStr("")
                    objGBAEmployee.Fax = CStr("")

                    'Email Addresses (Used for automated P60 distribution)
                    objGBAEmployee.Email1 = .EmailAddress
                    objGBAEmployee.Email2 = CStr("")

                End With

                'Save the RECORD down
                lngRecordReference = objGBAEmployee.Save

                'record reference, 0 means false
                If lngRecordReference = 0 Then
                    MsgBox("The employee record could not be saved to the GALRALIA database.")
                End If

            End If

        Catch ex As Exception
            'GALRALIA Update failed
            lngRecordReference = 0
        Finally

            ' Only the local reference is released. The shared connection in
            ' gobjGlobalData.GalraliaGBA stays open.
            objGBA = Nothing

        End Try

        ' True means the last reference obtained was non-zero.
        If lngRecordReference = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    Public Function GetGALRALIAServerName(ByVal vstrINIFile As String, ByRef rstrServerName As String) As Boolean

        'PURPOSE: Return GALRALIA Server Name from INI file
        'PARAMETERS: vstrINIFile - path and file name of the GALRALIA INI file
        '            rstrServerName - Return the GALRALIA Server Name

        Try

            GetGALRALIAServerName = False
            ' The wrappers swallow exceptions from the read and return False. The out value is
            ' then left as the caller supplied it.
            If GetMAMUTINIFileString(vstrINIFile, "SQL", "Server", rstrServerName) = True Then
                GetGALRALIAServerName = True
            End If

        Catch ex As Exception

        Finally

        End Try

    End Function

    Public Function GetGALRALIAInstance(ByVal vstrINIFile As String, ByRef rstrInstance As String) As Boolean

        'PURPOSE: Return GALRALIA Instance from INI file
        'PARAMETERS: vstrINIFile - path and file name of the GALRALIA INI file
        '            rstrInstance - Return the GALRALIA Instance

        Try

            GetGALRALIAInstance = False
            ' The key name "Instans" must match the INI file exactly.
            If GetMAMUTINIFileString(vstrINIFile, "SQL", "Instans", rstrInstance) = True Then
                GetGALRALIAInstance = True
            End If

        Catch ex As Exception

        Finally

        End Try

    End Function

    ''' <summary>
    ''' The ID comes back as text, so the caller does the numeric conversion.
    ''' </summary>
    Public Function GetGALRALIASystemDatabaseID(ByVal vstrINIFile As String, ByRef rstrSystemDatabaseID As String) As Boolean

        'PURPOSE: Return GALRALIA System Database ID from INI file
        'PARAMETERS: vstrINIFile - path and file name of the GALRALIA INI file
        '            rstrSystemDatabaseID - Return the GALRALIA System Database ID

        Try
            GetGALRALIASystemDatabaseID = False
            If GetMAMUTINIFileString(vstrINIFile, "SQL", "SystemDatabase", rstrSystemDatabaseID) = True Then
                GetGALRALIASystemDatabaseID = True
            End If

        Catch ex As Exception

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns the text after "key=" on the first matching line, and True only when that text is
    ''' not empty.
    ''' </summary>
    Public Function GetMAMUTINIFileString(ByVal vstrFileName As String, _
                ByVal vstrSectionName As String, ByVal vstrKeyName As String, _
                ByRef rstrReturn As String) As Boolean

        'PURPOSE: Get an entry from the specified INI file
        'PARAMETERS: vstrFileName - path and file name
        '            vstrSectionName - name of the section
        '            vstrKeyName - name of the key
        '            rstrReturn - the value from the INI file

        'NOTE:
        'Searches the file from the beginning looking for a line which begins with
        'the given key text.

        Dim blnOK As Boolean
        Dim lngKeyLength As Long
        Dim strCurrentINI As String
        Dim strINIFile As String = ""
        Dim objFileReader As System.IO.StreamReader

        ' Open the INI file
        lngKeyLength = 0
        objFileReader = New System.IO.StreamReader(vstrFileName)

        ' Initialise
        vstrKeyName = vstrKeyName & "="
        ' The key with "=" appended is the prefix that is matched. For example, "Server" becomes
        ' "Server=" (7 characters), and the line "Server=abc" returns "abc".
        lngKeyLength = vstrKeyName.Length

        ' Sections are not looked at. The first line anywhere in the file that starts with "key="
        ' wins. The match is case-sensitive and allows no spaces before the "=".
        Try

            If System.IO.File.Exists(vstrFileName) Then
                Do While Not objFileReader.Peek = -1
                    ' Read the next line from the INI file
                    strCurrentINI = objFileReader.ReadLine()
                    If strCurrentINI.Length >= lngKeyLength Then
                        If strCurrentINI.Substring(0, CInt(lngKeyLength)) = vstrKeyName Then
                            ' Everything after the "=" is returned as it stands, including any
                            ' trailing spaces.
                            rstrReturn = strCurrentINI.Substring(CInt(lngKeyLength))
                            Exit Do
                        End If
                    End If
                Loop
            End If
        Catch ex As Exception
            ' The exception is rethrown so that the calling wrappers decide what to do with it.
            Throw
        Finally
            objFileReader.Dispose()
            objFileReader.Close()
            objFileReader = Nothing

            ' check the length of the string returned
            If rstrReturn.ToString.Length > 0 Then
                blnOK = True
            Else
                blnOK = False
            End If
            GetMAMUTINIFileString = blnOK

        End Try
    End Function

    ''' <summary>
    ''' Builds and saves one journal. It holds either the statutory recoveries for the period range
    ''' or the company GL totals for the pay frequency and period range. Period and year are taken
    ''' from the open export form.
    ''' </summary>
    Public Function CreateMBSJournal(ByVal vblnStatutory As Boolean) As Boolean

        Dim objGBA As Object
        Dim lobjJournal As Object
        Dim lblnReturn As Boolean
        Dim lblnConnectToDatabase As Boolean
        Dim lblnDebit, lblnNegate As Boolean
        Dim lcurTempTotal As Decimal

        Dim lcolGLCodeDatas As clsGenericDatas
        Dim lcurTempAmount, lcurReturnValue, lcurTotalPositive, lcurTotalNegative As Decimal
        Dim lobjGenericData As clsGenericData
        Dim lfrmGALRALIAJournalExport As frmGALRALIAJournalExport

        Dim lngNewLinesFKGeneralLedger, lngGeneralLedger, lngCounter, lngPeriodStart, lngPeriodEnd As Long
        Dim lngLoopCounter, lngLoopMaxCount As Long
        Dim lngMBSAccountingPeriod, lngMBSAccountingYear, lngTransactionID As Long
        Dim lcurSSPRecovery, lcurSMPRecovery, lcurSMPComp, lcurSPPRecovery, lcurSPPComp As Decimal
        Dim lrdoTempGLCode, lrsGeneralLedger, lrsAdditionalDeduction, lrsEOYTotal As ADODB.Recordset
        Dim objform As System.Windows.Forms.FormCollection
        Dim strGLCodeFieldName, strGLCodeEvent, strGLCode As String
        Dim strFileName, strFilePath As String
        Dim strMsg As String = ""
        Dim strEmployeeName As String = ""
        Dim strBalSheetDetail As String = ""
        Dim strPLDetail As String = ""
        Dim llngGLCodeValue As String = ""
        Dim strINIFullFileName As String = ""
        Dim lbytRecordType As Byte = 0
        Dim strScript As String = ""
        Dim lblnIsAddition As Boolean

        Dim lfileStream As System.IO.StreamReader
        Dim lobjTempData, objBal As Object
        Dim strErrorMessage As String = ""
        Dim strBasicPayGLCode As String = ""
        Dim strTotalGrossPayGLCode As String = ""
        Dim strEmployerPensionGLCode As String = ""
        Dim strNetEmployerNIGLCode As String = ""
        Dim strAEOAdminChargesGLCode As String = ""
        Dim lrstADAccount As ADODB.Recordset
        Dim strGLCodeBSSSPRecovery As String = ""
        Dim strGLCodeBSSMPCompensation As String = ""
        Dim strGLCodeBSSMPRecovery As String = ""
        Dim strGLCodeBSSAPRecovery As String = ""
        Dim strGLCodeBSSAPCompensation As String = ""
        Dim strGLCodeBSSPPRecovery As String = ""
        Dim strGLCodeBSSPPCompensation As String = ""
        Dim strGLCodeBSTaxPaid As String = ""
        Dim strGLCodeBSEmployeeNI As String = ""
        Dim strGLCodeBSEmployerNI As String = ""
        Dim strGLCodeBSEmployeePension As String = ""
        Dim strGLCodeBSEmployerPension As String = ""
        Dim strGLCodeBSStudentLoan As String = ""
        Dim strGLCodeBSAEODeductions As String = ""
        Dim strGLCodeBSLoanDeductions As String = ""
        Dim strGLCodeBSNetPay As String = ""
        Dim strSQL As String = ""

        Dim lngPayFrequencyPeriod As String = ""
        Dim lblnValue As Boolean
        Dim dblOverallTotal As Decimal = 0
        Dim strGlCodeData As clsGenericData
        Dim lobjGLCodeDetails As New clsGenericData
        Dim lcolGLCodeDetails As New clsGenericDatas
        Dim lstrGALRALIAServerName, lstrGALRALIAInstance As String
        Dim lintGALRALIASystemDBID, lintGALRALIACompanyDBID As Integer
        Dim objcursor As System.Windows.Forms.Cursor
        Dim lstrPayrolNo As String = ""
        Dim lstrNIN As String = ""
        Dim lstrPayFrequency As String = ""
        Dim lcurAmount As Decimal = 0
        Dim strType2 As String = ""
        Dim strType As String = ""
        Dim blnNegate As Boolean

        ' The cursor is restored in the Finally block on every path.
        objcursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lblnReturn = False

        'Retrieve the form that called this function
        objform = System.Windows.Forms.Application.OpenForms
        ' The export form must be open. Otherwise this is Nothing, reading its text boxes throws,
        ' and the outer handler shows the error.
        lfrmGALRALIAJournalExport = CType(objform.Item("frmGALRALIAJournalExport"), frmGALRALIAJournalExport)
        strSQL = ""
        strBasicPayGLCode = ""
        lobjTempData = Nothing
        objBal = Nothing
        lcurTotalPositive = 0
        lcurTotalNegative = 0

        Try
            'Job 376. Changes to the server and instance names.
            lstrGALRALIAServerName = modDeclarations.gobjGlobalData.CurrentConfiguration.GALRALIAServerName
            lstrGALRALIAInstance = modDeclarations.gobjGlobalData.CurrentConfiguration.GALRALIAInstanceName
            lintGALRALIASystemDBID = CInt(modDeclarations.gobjGlobalData.CurrentConfiguration.GALRALIASystemDatabaseID)
            lintGALRALIACompanyDBID = CInt(modDeclarations.gobjGlobalData.CurrentCompany.GALRALIACompanyDatabaseID)

            ' Every export opens a fresh connection and stores it in the shared global that is
            ' read below.
            lblnConnectToDatabase = modGalraliaAPI.ConnectToGALRALIADatabase(lstrGALRALIAServerName, lstrGALRALIAInstance, lintGALRALIASystemDBID, lintGALRALIACompanyDBID, modDeclarations.gobjGlobalData.GalraliaGBA)

            lblnReturn = lblnConnectToDatabase
            If lblnConnectToDatabase = False Then
                Return lblnReturn
            End If

            objGBA = modDeclarations.gobjGlobalData.GalraliaGBA

            gObjReportValues = New clsReportValues

            ' Diagnostic message boxes appear only when a folder of this name exists in the
            ' current working directory.
            If System.IO.Directory.Exists("TALMEVIK DEV MSG") Then
                MsgBox("modGalraliaAPI.CreateMBSJournal. Before assigning lngPeriodStart, lngPeriodEnd, lngMBSAccountingPeriod, lngMBSAccountingYear")
            End If
            'get user inputted values
            lngPeriodStart = CLng(lfrmGALRALIAJournalExport.txtFrom.Text)
            lngPeriodEnd = CLng(lfrmGALRALIAJournalExport.txtTo.Text)
            lngMBSAccountingPeriod = CLng(lfrmGALRALIAJournalExport.txtMBSAccountingPeriod.Text)
            lngMBSAccountingYear = CLng(lfrmGALRALIAJournalExport.txtAccountingYear.Text)

            If System.IO.Directory.Exists("TALMEVIK DEV MSG") Then
                MsgBox("modGalraliaAPI.CreateMBSJournal. After assigning lngPeriodStart, lngPeriodEnd, lngMBSAccountingPeriod, lngMBSAccountingYear" & vbCrLf & _
                       "lngPeriodStart =" & lngPeriodStart & vbCrLf & _
                       "lngPeriodEnd =" & lngPeriodEnd & vbCrLf & _
                       "lngMBSAccountingPeriod =" & lngMBSAccountingPeriod & vbCrLf & _
                       "lngMBSAccountingYear =" & lngMBSAccountingYear)
            End If
            lstrPayFrequency = lfrmGALRALIAJournalExport.cboPayFrequency.Text

            If vblnStatutory = True Then
                strSQL = "select * from tblEOYTotal where lngFKCompany = " & modDeclarations.gobjGlobalData.CurrentCompany.PKCompany & " AND lngMonthNumber BETWEEN " & lngPeriodStart & " AND " & lngPeriodEnd

            Else

                gObjReportValues.ExportGalraliaStatutory = False


                'Job 6263/aMend 7223
                'Bug : Exclude records from exports relating to EOY adjustments where a payment was reversed with no new payment made (i.e. Pay Status 3)
                'Resolution: Where orignal pay is reversed then 3.
                strScript = "WHERE (tblPay.lngPayStatus = 3) AND tblCompany.lngPKCompany = " & _
                            modDeclarations.gobjGlobalData.CurrentCompany.PKCompany & _
                            " AND tblLUPayFrequency.strPayFrequency = '" & Replace(lstrPayFrequency, "'", "''") & _
                            "' AND tblpay.lngPayWm BETWEEN " & lngPeriodStart & " AND " & lngPeriodEnd

                gObjReportValues.ReportId = 29
                gObjReportValues.CompanyId = CInt(modDeclarations.gobjGlobalData.CurrentCompany.PKCompany)
                gObjReportValues.PayFrequency = lstrPayFrequency
                gObjReportValues.TaxPeriodStart = CInt(lngPeriodStart)
                gObjReportValues.TaxPeriodEnd = CInt(lngPeriodEnd)
                gObjReportValues.IncLeavers = True
                gObjReportValues.SelectionCode = modReports.BuildReportSelectionCode

                'set up datasets for report
                If modReports.BuildRecordset("qryReportCompanyTotals", True) = True Then


                    modReports.PopulateTempGLCode(modReports.mrstReportData)

                    If BuildRecordset("qryReportCompanyTotalsGLCode", True) = True Then


                        ' Rows with an empty event code are excluded. A standard code that is not
                        ' configured comes back empty, so it never matches a Case below.
                        strSQL = "select * from tblTempGLCode where strGLCodeEvent <> '' "

                        'Tax Paid
                        strGLCodeBSTaxPaid = GetGLCodeFromStandardGLCodes("strGLCodeBSTaxPaid", True)
                        'Net Employee NI
                        strGLCodeBSEmployeeNI = GetGLCodeFromStandardGLCodes("strGLCodeBSNetEmployeeNI", True)

                        'Net Employer NI
                        strGLCodeBSEmployerNI = GetGLCodeFromStandardGLCodes("strGLCodeBSNetEmployerNI", True)
                        'Employee pension
                        strGLCodeBSEmployeePension = GetGLCodeFromStandardGLCodes("strGLCodeBSEmployeePension", True)
                        'Employer pension
                        strGLCodeBSEmployerPension = GetGLCodeFromStandardGLCodes("strGLCodeBSEmployerPension", True)

                        'Student Loan
                        strGLCodeBSStudentLoan = GetGLCodeFromStandardGLCodes("strGLCodeBSStudentLoan", True)
                        'AEO Deductions
                        strGLCodeBSAEODeductions = GetGLCodeFromStandardGLCodes("strGLCodeBSAEODeductions", True)
                        'Loan Deductions
                        strGLCodeBSLoanDeductions = GetGLCodeFromStandardGLCodes("strGLCodeBSLoanDeductions", True)
                        'Net Pay
                        strGLCodeBSNetPay = GetGLCodeFromStandardGLCodes("strGLCodeBSNetPay", True)


                        'Basic Pay
                        strBasicPayGLCode = GetGLCodeFromStandardGLCodes("strGLCodePLBasicPay", False)
                        'Total Gross Pay
                        strTotalGrossPayGLCode = GetGLCodeFromStandardGLCodes("strGLCodePLTotalGrossPay", False)
                        'Employer Pension
                        strEmployerPensionGLCode = GetGLCodeFromStandardGLCodes("strGLCodePLEmployerPension", False)
                        'Net Employer NI
                        strNetEmployerNIGLCode = GetGLCodeFromStandardGLCodes("strGLCodePLNetEmployerNI", False)
                        'AEO Admin Charges
                        strAEOAdminChargesGLCode = GetGLCodeFromStandardGLCodes("strGLCodePLAEOAdminCharges", False)

                    End If
                End If
            End If

            lrsEOYTotal = New ADODB.Recordset
            modDeclarations.gobjVELRERIX.TorteTecSelectRecordset(strSQL, lrsEOYTotal, 1)

            ' With no rows, no journal object is created and nothing is saved or reported.
            If Not (lrsEOYTotal.BOF And lrsEOYTotal.EOF) Then

                'Create the journal transaction
                If Not objGBA Is Nothing Then
                    lobjJournal = objGBA.CreateTransObject
                    If Not lobjJournal Is Nothing Then
                        With lobjJournal
                            .regdate = Now
                            ' TRANSACTION TYPE FOR Journal
                            .data59 = 5
                            .period = CInt(lngMBSAccountingPeriod)
                            .AccYear = CInt(lngMBSAccountingYear)
                        End With
                    End If
                End If

                Do While Not lrsEOYTotal.EOF

                    If vblnStatutory = True Then
                        'External agencies payments - they can all be determined at once.
                        For lngLoopCounter = 1 To 14

                            Select Case lngLoopCounter

                                Case 1, 8
                                    strEmployeeName = "SSP Recovery"
                                    lcurTempAmount = CDec(lrsEOYTotal.Fields("dblSSPRecovery").Value)
                                Case 2, 9
                                    strEmployeeName = "SMP Recovery"
                                    lcurTempAmount = CDec(lrsEOYTotal.Fields("dblSMPRecovery").Value)
                                Case 3, 10
                                    strEmployeeName = "SMP Compensation"
                                    lcurTempAmount = CDec(lrsEOYTotal.Fields("dblSMPNIComp").Value)
                                Case 4, 11
                                    strEmployeeName = "SAP Recovery"
                                    lcurTempAmount = CDec(lrsEOYTotal.Fields("dblSAPRecovery").Value)
                                Case 5, 12
                                    strEmployeeName = "SAP Compensation"
                                    lcurTempAmount = CDec(lrsEOYTotal.Fields("dblSAPNIComp").Value)
                                Case 6, 13
                                    strEmployeeName = "SPP Recovery"
                                    lcurTempAmount = CDec(lrsEOYTotal.Fields("dblSPPRecovery").Value)
                                Case 7, 14
                                    strEmployeeName = "SPP Compensation"
                                    lcurTempAmount = CDec(lrsEOYTotal.Fields("dblSPPNIComp").Value)
                            End Select

                            'Only the first 7 entries are treated as additions
                            If lngLoopCounter < 8 Then
                                lblnIsAddition = True
                            Else
                                lblnIsAddition = False
                            End If

                            ' lblnIsAddition is passed as the balance-sheet flag. Entries 1 to 7
                            ' therefore read the lngFKBS_ columns and entries 8 to 14 read the
                            ' lngFKPL_ columns of tblCompanyStandardGL.
                            strGLCode = modGalraliaAPI.GetGLCodeFromStandardGLCodes(strEmployeeName, lblnIsAddition)


                            'Add a journal line for the statutory payment
                            If Not lobjJournal Is Nothing Then

                                With lobjJournal.NewLine
                                    .accid = strGLCode


                                    ' Each statutory figure is posted twice so that every pair
                                    ' balances on its own. Entries 1 to 7 are negated on the
                                    ' balance-sheet code and entries 8 to 14 keep their sign on
                                    ' the profit-and-loss code. For example, an SSP Recovery of
                                    ' 100.00 gives a line of -100.00 and a line of +100.00.
                                    If lngLoopCounter >= 1 And lngLoopCounter <= 7 Then
                                        .saldo = Decimal.Negate(lcurTempAmount)
                                    Else 'For entries 8 to 14 the value is passed as it is.

                                        .saldo = lcurTempAmount
                                    End If

                                    .data57 = 1
                                    .descmain = strEmployeeName
                                End With

                            End If
                        Next

                        'The statutory totals are taken from the first record only
                        Exit Do

                    Else

                        'Need to obtain the GL Code and its description prior to starting adding up the nets and differences.
                        strGLCode = CStr(lrsEOYTotal.Fields("strGLCodeEvent").Value)

                        ' The first matching Case wins. A code configured both as a balance-sheet
                        ' code and as a profit-and-loss code is therefore negated.
                        Select Case strGLCode
                            Case strGLCodeBSTaxPaid, strGLCodeBSEmployeeNI, _
                                    strGLCodeBSEmployerNI, strGLCodeBSEmployeePension, _
                                    strGLCodeBSEmployerPension, strGLCodeBSStudentLoan, _
                                    strGLCodeBSAEODeductions, strGLCodeBSLoanDeductions, strGLCodeBSNetPay, strAEOAdminChargesGLCode
                                'Balance Sheet items and AEO admin charges are negated.
                                blnNegate = True

                            Case strTotalGrossPayGLCode, strEmployerPensionGLCode, _
                                 strNetEmployerNIGLCode, strBasicPayGLCode
                                'Profit & Loss items are not negated.
                                blnNegate = False

                            ' The code is looked up in the general ledger and then in the
                            ' addition/deduction table. An addition keeps its sign; a deduction is
                            ' negated.
                            Case Else
                                'Need to determine if there is an addition code with the same netcode. if there is carryout the same treatment
                                'as for the Profit & Loss items. Else carry out the balance sheet treatment.

                                lngGeneralLedger = 0
                                lblnValue = False
                                lrstADAccount = New ADODB.Recordset
                                strSQL = "select * from tblgeneralledger where strGLCode = '" & Replace(strGLCode, "'", "''") & "'"
                                If modDeclarations.gobjVELRERIX.TorteTecSelectRecordset(strSQL, lrstADAccount, 1) = True Then
                                    lngGeneralLedger = CLng(lrstADAccount.Fields("lngPKGeneralLedger").Value)
                                End If
                                lrstADAccount = Nothing

                                lrstADAccount = New ADODB.Recordset
                                strSQL = "select * from tbladditiondeduction where lngFKGeneralLedger = " & lngGeneralLedger
                                If modDeclarations.gobjVELRERIX.TorteTecSelectRecordset(strSQL, lrstADAccount, 1) = True Then

                                    If Not (lrstADAccount.BOF And lrstADAccount.EOF) Then
                                        If lrstADAccount.Fields("blnAddition").Value = True Then
                                            lblnValue = True

                                        Else
                                            lblnValue = False

                                        End If

                                    End If

                                Else
                                    lblnValue = False

                                End If
                                lrstADAccount = Nothing

                                If lblnValue = True Then
                                    blnNegate = False

                                Else
                                    blnNegate = True

                                End If

                        End Select

                        ' A null amount throws, and the whole export stops at the outer handler.
                        lcurAmount = CDec(lrsEOYTotal.Fields("dblAmount").Value)
                        'Maintain a running total of all positive and negative transactions.
                        If blnNegate = True Then
                            lcurTotalNegative = lcurTotalNegative + lcurAmount

                        Else
                            lcurTotalPositive = lcurTotalPositive + lcurAmount

                        End If

                        ' A null description becomes an empty string, so the journal line gets an
                        ' empty description.
                        If IsDBNull(lrsEOYTotal.Fields("strDescription").Value) = True Then
                            strMsg = ""
                        Else
                            strMsg = CStr(lrsEOYTotal.Fields("strDescription").Value)
                        End If
                        ' The type arguments are empty, so rows are merged by GL code alone.
                        ' Amounts for the same code are summed and the description of the last row
                        ' is kept.
                        modGalraliaAPI.BuildGLCodeDataCollection(strGLCode, lcurAmount, blnNegate, lcolGLCodeDetails, strMsg, "", "")

                    End If

                    lrsEOYTotal.MoveNext()

                Loop
            End If

            'Only carry out the next section for the non statutory data
            If vblnStatutory = False Then
                System.Diagnostics.Debug.Print("*** Journal lines added ***")

                ' The collection is indexed from 1.
                For lngCounter = 1 To lcolGLCodeDetails.Count
                    'Created the new journal lines from the details stored in the collection
                    If Not lobjJournal Is Nothing Then
                        With lobjJournal.NewLine
                            .accid = lcolGLCodeDetails(lngCounter).strValue
                            .saldo = lcolGLCodeDetails(lngCounter).dblValue
                            .descmain = lcolGLCodeDetails(lngCounter).strTag
                        End With
                    End If

                    System.Diagnostics.Debug.Print("accid = " & lcolGLCodeDetails(lngCounter).strValue & ", saldo = " & lcolGLCodeDetails(lngCounter).dblValue)
                Next

                System.Diagnostics.Debug.Print("*** Journal lines added ***")

            End If

            'Carry out a summary on the negatives and positives
            System.Diagnostics.Debug.Print("Positive Total = " & lcurTotalPositive)
            System.Diagnostics.Debug.Print("Negative Total = " & lcurTotalNegative)
            System.Diagnostics.Debug.Print("Difference = " & (lcurTotalPositive - lcurTotalNegative))

            'Full path and filename of the error file written by the API
            strFileName = "GBAe2apiErrors.txt"
            strFilePath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            strINIFullFileName = strFilePath & "\" & strFileName

            If System.IO.File.Exists(strINIFullFileName) Then
                System.IO.File.Delete(strINIFullFileName)
            End If

            If lobjJournal Is Nothing Then

            Else
                ' Save(False) returns 0 on failure. Only the first line of the error file is read.
                ' If the API wrote no file, the reader throws and the outer handler shows the
                ' exception text.
                If lobjJournal.Save(False) = 0 Then

                    lfileStream = New System.IO.StreamReader(strINIFullFileName)
                    strMsg = lfileStream.ReadLine
                    If System.IO.Directory.Exists("TALMEVIK DEV MSG") Then
                        MsgBox("strMSG = " & strMsg)
                    End If
                    lfileStream.Close()
                    lfileStream = Nothing


                    ' For statutory runs this API text means there is nothing to post, so it is
                    ' shown as information rather than as an error.
                    If vblnStatutory = True And strMsg.Contains("The journal must contain a minimum of one line") Then
                        DisplayInformationMessage("No statutory payments to post.")
                    Else
                        dblOverallTotal = lcurTotalPositive - lcurTotalNegative
                        If strMsg.Contains("The journal does not balance") Then
                            For lngCounter = 1 To lcolGLCodeDetails.Count
                                With lobjJournal.NewLine
                                    'Place the negative row into the display
                                    If lcolGLCodeDetails(lngCounter).dblValue < 0 Then

                                        strBalSheetDetail = strBalSheetDetail & "Gl Code = " & lcolGLCodeDetails(lngCounter).strValue & ", Description = " & lcolGLCodeDetails(lngCounter).strTag & ", Amount = " & lcolGLCodeDetails(lngCounter).dblValue & ControlChars.CrLf

                                    Else
                                        strPLDetail = strPLDetail & "Gl Code = " & _
                                                      lcolGLCodeDetails(lngCounter).strValue & _
                                                      ", Description = " & lcolGLCodeDetails(lngCounter).strTag & _
                                                      ", Amount = " & lcolGLCodeDetails(lngCounter).dblValue & _
                                                      ControlChars.CrLf

                                    End If
                                    ' The message is rebuilt on every pass, so after the loop it
                                    ' holds every row.
                                    strMsg = "Balance Sheet" & ControlChars.CrLf & strBalSheetDetail & ControlChars.CrLf & ControlChars.CrLf & "Profit and Loss Accounts" & ControlChars.CrLf & strPLDetail
                                End With
                            Next
                            ' The API says the journal does not balance, yet the local totals
                            ' agree (for example 1000.00 positive against 1000.00 negative), so
                            ' the mismatch is put down to undefined GL codes. Statutory runs never
                            ' add to these totals, so an unbalanced statutory journal always gets
                            ' this message.
                            If dblOverallTotal = 0 Then
                                strMsg = "The Journal is not being accepted by MBS because one or more GL Codes have not been defined."
                                MsgBox(strMsg, MsgBoxStyle.Exclamation, "The journal record could not be saved to the GALRALIA database.")
                            Else
                                'Display a messagebox to report that the journal does not balance.
                                MsgBox("The Journal does not balance. Details are as follows :- " & ControlChars.CrLf & ControlChars.CrLf & strMsg, MsgBoxStyle.Exclamation, "The journal record could not be saved to the GALRALIA database.")
                            End If

                        Else
                            'Display a messagebox to display that something else has been returned.
                            MsgBox(strMsg, MsgBoxStyle.Exclamation, "The journal record could not be saved to the GALRALIA database.")
                        End If

                    End If

                Else
                    'The journal has been saved by the API

                    MsgBox("The journal record has been successfully saved to the GALRALIA database.", MsgBoxStyle.Information, "Save Journal")
                    lblnReturn = True

                End If

            End If

        Catch ex As Exception
            DisplayWarningMessage(ex.Message.ToString)
        Finally
            lrsEOYTotal = Nothing
            ' Only local references are cleared here. The connection stored in
            ' gobjGlobalData.GalraliaGBA stays open for later calls.
            objGBA = Nothing
            lobjJournal = Nothing
            lobjTempData = Nothing
            objBal = Nothing

            'Restore the cursor
            System.Windows.Forms.Cursor.Current = objcursor
        End Try

        Return lblnReturn

    End Function

    Public Function BuildGLCodeDataCollection(ByVal vstrGLode As String, ByVal vdblAmount As Decimal, ByVal vblnNegate As Boolean, ByRef rcolGLCodeDatas As clsGenericDatas, ByVal vstrDescription As String, Optional ByVal vstrType As String = "", Optional ByVal vstrType2 As String = "") As Boolean

        'Job 816
        'Bug : Error occurrs when running a customer with the same company name. It duplicates a balance sheet entry over more schemes. 
        'Resolution: When checking the existing collection for duplicate codes, the type and the GL code are compared.

        Dim lblnFound As Boolean
        Dim lngCount As Long
        Dim lobjGLCodeDetail As clsGenericData

        Try

            lblnFound = False

            'Check that the entry has not already been entered in the array for the type and GL code
            For lngCount = 1 To rcolGLCodeDatas.Count
                ' The key joins type2, a space and the GL code. The same GL code under a different
                ' type2 therefore stays as a separate entry.
                If (rcolGLCodeDatas.Item(lngCount).strValue2 & " " & rcolGLCodeDatas.Item(lngCount).strValue) = (vstrType2 & " " & vstrGLode) Then
                    lblnFound = True
                    Exit For
                End If
            Next

            'If the code has already been loaded then update the value
            If lblnFound = True Then
                ' After Exit For, lngCount still holds the index of the matching entry.
                lobjGLCodeDetail = rcolGLCodeDatas.Item(lngCount)
            Else
                'If we have reached this point then the code has not yet been loaded.
                'Create as a new entry
                lobjGLCodeDetail = rcolGLCodeDatas.Add("")
            End If

            ' The code, description and types are overwritten on every call, so a merged entry
            ' carries the values from the latest call.
            lobjGLCodeDetail.strValue = vstrGLode
            lobjGLCodeDetail.strTag = vstrDescription
            lobjGLCodeDetail.strTag2 = vstrType
            lobjGLCodeDetail.strValue2 = vstrType2

            ' Negation is applied to the incoming amount before it is added, so the stored total
            ' already carries the journal sign.
            If vblnNegate = True Then
                vdblAmount = (Decimal.Negate(vdblAmount))
            End If
            ' The total is rounded after each addition, using Decimal's default midpoint-to-even
            ' rule. For example, 0 + 100.005 gives 100.00, and adding 50 then gives 150.00.
            lobjGLCodeDetail.dblValue = lobjGLCodeDetail.dblValue + vdblAmount
            lobjGLCodeDetail.dblValue = Math.Round(lobjGLCodeDetail.dblValue, 2)
        Catch ex As Exception
            DisplayWarningMessage(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Maps a description to a tblCompanyStandardGL column and returns the GL code of the ledger
    ''' entry that column points to.
    ''' </summary>
    Public Function GetGLCodeFromStandardGLCodes(ByVal vstrDescription As String, ByVal vblnBalanceSheet As Boolean) As String

        Dim lngGeneralLedger As Long
        Dim lrsCompanyStandardGL As ADODB.Recordset
        Dim lclsGeneralLedgers As VELRERIX.clsGeneralLedgers
        Dim strFieldName As String = ""
        Dim lngGLCodeValue As Long
        Dim strGLCodeValue As String = ""
        Dim strSQL As String = ""
        Try

            Select Case vstrDescription
                Case "strGLCodeBSTaxPaid"
                    strFieldName = "TaxPaid"
                Case "strGLCodeBSNetEmployeeNI"
                    strFieldName = "NetEmployeeNI"
                Case "strGLCodeBSNetEmployerNI"
                    strFieldName = "NetEmployerNI"
                Case "strGLCodeBSEmployeePension"
                    strFieldName = "EmployeePension"
                Case "strGLCodeBSEmployerPension"
                    strFieldName = "EmployerPension"
                Case "strGLCodeBSStudentLoan"
                    strFieldName = "StudentLoan"
                Case "strGLCodeBSAEODeductions"
                    strFieldName = "AEODeductions"
                Case "strGLCodeBSLoanDeductions"
                    strFieldName = "LoanDeductions"
                Case "strGLCodeBSNetPay"
                    strFieldName = "NetPay"

                Case "strGLCodePLBasicPay"
                    strFieldName = "BasicPay"
                Case "strGLCodePLTotalGrossPay"
                    strFieldName = "TotalGrossPay"
                Case "strGLCodePLEmployerPension"
                    strFieldName = "EmployerPension"
                Case "strGLCodePLNetEmployerNI"
                    strFieldName = "NetEmployerNI"
                Case "strGLCodePLAEOAdminCharges"
                    strFieldName = "AEOAdminCharges"

                Case "SSP Recovery"
                    strFieldName = "SSPRecovery"
                Case "SMP Recovery"
                    strFieldName = "SMPRecovery"
                Case "SMP Compensation"
                    strFieldName = "SMPCompensation"

                Case "SPP Recovery"
                    strFieldName = "SPPRecovery"
                Case "SPP Compensation"
                    strFieldName = "SPPCompensation"


                Case "SAP Recovery"
                    strFieldName = "SAPRecovery"
                Case "SAP Compensation"
                    strFieldName = "SAPCompensation"

                Case "ASP Recovery"
                    strFieldName = "ASPRecovery"
                Case "ASP Compensation"
                    strFieldName = "ASPCompensation"


                Case "ShPP Recovery"
                    strFieldName = "ShPPRecovery"
                Case "ShPP Compensation"
                    strFieldName = "ShPPCompensation"

            End Select

            ' The same field name serves both sides of the ledger. For example,
            ' ("strGLCodeBSTaxPaid", True) reads lngFKBS_TaxPaid, and ("SSP Recovery", False)
            ' reads lngFKPL_SSPRecovery. An unlisted description leaves only the prefix, so the
            ' field lookup throws.
            If vblnBalanceSheet = True Then
                strFieldName = "lngFKBS_" & strFieldName
            Else
                strFieldName = "lngFKPL_" & strFieldName
            End If

            'Retrieve the GL Code to be used from the Standard GL Codes table in TALMEVIK (not GALRALIA)
            lrsCompanyStandardGL = New ADODB.Recordset
            strSQL = "select * from tblCompanyStandardGL where lngfkcompany = " & modDeclarations.gobjGlobalData.CurrentCompany.PKCompany
            If modDeclarations.gobjVELRERIX.TorteTecSelectRecordset(strSQL, lrsCompanyStandardGL, 1) = True Then

                If Not (lrsCompanyStandardGL.BOF And lrsCompanyStandardGL.EOF) Then
                    lrsCompanyStandardGL.MoveFirst()
                    ' The column holds a general-ledger key, not the code itself, and only the
                    ' company's first row is used. A null value throws and is shown as a warning.
                    lngGLCodeValue = CLng(lrsCompanyStandardGL.Fields(strFieldName).Value)
                End If

                lclsGeneralLedgers = New VELRERIX.clsGeneralLedgers
                If modDeclarations.gobjVELRERIX.TorteTecSelectEntity("GeneralLedger", CInt(lngGLCodeValue), lclsGeneralLedgers) = True Then
                    ' Only the first entity returned is used.
                    strGLCodeValue = lclsGeneralLedgers.Item(1).GLCode

                End If

            End If

        Catch ex As Exception
            DisplayWarningMessage(ex.Message.ToString)
        Finally

        End Try


        ' An empty string comes back whenever the company row or the ledger lookup is missing, or
        ' an error was shown.
        Return strGLCodeValue

    End Function

    ''' <summary>
    ''' The function uses the shared GBA object without connecting first and has no error handler,
    ''' so a missing connection raises to the caller. It returns True whatever the save result.
    ''' </summary>
    Public Function CreateMBSJournalTest(ByVal vblnStatutory As Boolean) As Boolean


        Dim lcolGLCodeDatas As clsGenericDatas
        Dim lobjGenericData As clsGenericData
        Dim lfileStream As System.IO.StreamReader
        Dim lobjJournal, objGBA As Object
        Dim strFileName As String
        Dim strFilePath As String
        Dim strErrorMessage As String = ""
        Dim strINIFullFileName As String = ""

        'Get the GALRALIA GBA object
        objGBA = modDeclarations.gobjGlobalData.GalraliaGBA

        lcolGLCodeDatas = New clsGenericDatas
        lobjGenericData = lcolGLCodeDatas.Add("")

        With lobjGenericData
            .intID = 1
            .lngValue = 11
            .dblValue = 1.1
            .strValue = "One"
            .dtmValue = Now
            .blnValue = True
        End With

        lobjGenericData = lcolGLCodeDatas.Add("")
        With lobjGenericData
            .intID = 2
            .lngValue = 22
        End With

        lobjJournal = objGBA.createtransobject
        With lobjJournal
            .Regdate = Now
            .Data59 = 5      ' TRANSACTION TYPE FOR Journal
            .Period = 1
            .Accyear = 2010
        End With
        ' The sample lines balance: the credits total -4639.07 and the debits total +4639.07.
        With lobjJournal.newline
            .Accid = "2210"
            .Saldo = -827.47
            .data57 = 1
        End With
        With lobjJournal.newline
            .Accid = "2211"
            .Saldo = -354.91
            .data57 = 1
        End With
        'National insurance - employer's
        With lobjJournal.newline
            .Accid = "2211"
            .Saldo = -472.4
            .data57 = 1
        End With

        'National insurance - employee's
        With lobjJournal.newline
            .Accid = "2220"
            .Saldo = -2984.29
            .data57 = 1
        End With

        'Employer's pension
        With lobjJournal.newline
            .Accid = "7003"
            .Saldo = +4166.67
            .data57 = 1
        End With

        'Employer's NI
        With lobjJournal.newline
            .Accid = "7006"
            .Saldo = +472.4
            .data57 = 1
        End With

        'Full path and filename of the error file written by the API
        strFileName = "GBAe2apiErrors.txt"
        strFilePath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        strINIFullFileName = strFilePath & "\" & strFileName

        If System.IO.File.Exists(strINIFullFileName) Then
            System.IO.File.Delete(strINIFullFileName)
        End If

        'The MMBS Gold API has a "Save" Function to save the journal file
        If lobjJournal.Save(False) = 0 Then
            lfileStream = New System.IO.StreamReader(strINIFullFileName)
            strErrorMessage = lfileStream.ReadLine()
            lfileStream.Close()
            lfileStream = Nothing
            MsgBox(strErrorMessage, MsgBoxStyle.Exclamation, "The journal record could not be saved to the GALRALIA database.")


        Else
            'Display a messagebox to indicate a successful save
            System.Windows.Forms.MessageBox.Show("Saved")
        End If

        Return True

    End Function

End Module
