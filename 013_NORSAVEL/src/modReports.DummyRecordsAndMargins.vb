' Creates placeholder Employee, Pay, PayNI and EmployeeBF rows through gobjVELRERIX so that report
' page setup has data to lay out. Each row is filled with runs of X and 9, and the new key is
' passed back through a ByRef parameter. Keys are passed along a chain: the employee key from
' CreateDummyEmployee feeds CreateDummyPay and CreateDummyEmployeeBF, and the pay key feeds
' CreateDummyPayNI. DeleteDummyRecords removes the rows by key in reverse dependency order.
' AdjustMargins looks up a per-printer, per-report offset and applies the resulting margins to the
' module-level mobjReport.
Option Strict Off
Option Explicit On

Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports VELRERIX

Partial Module modReports

    ''' <summary>
    ''' Text fields get fixed-width filler, such as 20 X's or 20 nines, so the report shows the
    ''' widest likely value. The foreign keys are copied from gobjGlobalData.CurrentEmployee so that
    ''' every reference points at an existing row, except FKCompany, which comes from the caller. If
    ''' the insert or the follow-up select fails, the function still returns True and rlngPKEmployee
    ''' keeps whatever value the caller passed in.
    ''' </summary>
    Public Function CreateDummyEmployee(ByRef rlngPKEmployee As Integer, ByVal vlngPKCompany As Integer) As Boolean

        'create dummy employee allows a dummy record to be created in the Employee
        'with the link to the running company
        'used during report page setup

        'vlngPKCompany is the PKCompany of the running company

        On Error GoTo ErrLabel

        Dim objEmployee As clsEmployee
        Dim objEmployees As clsEmployees

        Const mstrTitle As String = "CREATE DUMMY EMPLOYEE"

        objEmployee = New clsEmployee

        With objEmployee
            .Surname = New String("X", 20)
            .Forenames = New String("X", 20)
            .Address1 = New String("X", 20)
            .Address2 = New String("X", 20)
            .Address3 = New String("X", 20)
            .Address4 = New String("X", 20)
            .StaffNo = New String("9", 20)
            .NINumber = "XX999999X"
            .Postcode = "XX99 9XX"
            ' CDate parses this text with the machine's culture settings. Either day/month order
            ' reads it as 1 January, and the two-digit year is resolved by the system's
            ' two-digit-year window.
            .LeaveDate = CDate("01/01/99")
            .HolsAllowance = 99
            .CurTaxAtWM = 9
            .CurTaxCode = 9
            .DOB = CDate("01/01/99")
            .JoinDate = CDate("01/01/99")
            .FKCompany = vlngPKCompany
            .FKBankAccount = gobjGlobalData.CurrentEmployee.FKBankAccount
            .FKDepartment = gobjGlobalData.CurrentEmployee.FKDepartment
            .FKDivision = gobjGlobalData.CurrentEmployee.FKDivision
            .FKLocation = gobjGlobalData.CurrentEmployee.FKLocation
            .FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode
            .FKLUPaymentMethod = gobjGlobalData.CurrentEmployee.FKLUPaymentMethod
            .FKLUPayrollStatus = gobjGlobalData.CurrentEmployee.FKLUPayrollStatus
            .FKLUTitle = gobjGlobalData.CurrentEmployee.FKLUTitle
            .FKLUVPDBName = gobjGlobalData.CurrentEmployee.FKLUVPDBName
            .FKLUPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency

        End With

        ' The insert does not hand back the new key, so the key is read back afterwards with a
        ' separate select.
        If gobjVELRERIX.TorteTecInsertEntity("Employee", objEmployee) Then

            objEmployees = New clsEmployees

            If gobjVELRERIX.TorteTecSelectEntityLatest("Employee", 0, objEmployees) Then
                ' The collection is indexed from 1, so this takes the first row returned by
                ' TorteTecSelectEntityLatest as the key of the row just inserted.
                rlngPKEmployee = objEmployees(1).PKEmployee
            End If

        End If

        Return True

' The handler is reached only through On Error, because Return True comes first. A Source equal to
' the bare assembly name is replaced with the module and method path so the caller can tell where
' the error arose, and the error is then raised again to the caller.
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.CreateDummyEmployee"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        Return False

    End Function

    ''' <summary>
    ''' vlngPKEmployee should be the key returned by CreateDummyEmployee. Unlike the employee row,
    ''' the pay frequency here is taken from CurrentCompany rather than CurrentEmployee. Every
    ''' amount is a filler such as 9999 or 9.99, while flags such as Director and CumulativeTaxBasis
    ''' are 0.
    ''' </summary>
    Public Function CreateDummyPay(ByRef rlngPKPay As Integer, ByVal vlngPKEmployee As Integer) As Boolean

        'create dummy pay allows a dummy record to be created in the Pay
        '- used during report page setup

        'vlngPKEmployee is the dummy employee

        Dim objPay As clsPay
        Dim objPays As clsPays
        Dim objLUTaxYears As New clsLUTaxYears

        On Error GoTo ErrLabel

        Const mstrTitle As String = "CREATE DUMMY PAY"

        objPay = New clsPay

        ' This must run before the With block, because FKLUTaxYear reads the first entry of the
        ' collection it fills. Which tax year that is depends on the order SelectLUTaxYearRecords
        ' returns.
        SelectLUTaxYearRecords(objLUTaxYears)

        With objPay
            .FKEmployee = vlngPKEmployee
            .FKDepartment = gobjGlobalData.CurrentEmployee.FKDepartment
            .FKDivision = gobjGlobalData.CurrentEmployee.FKDivision
            .FKLocation = gobjGlobalData.CurrentEmployee.FKLocation
            .FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode
            .FKLUPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency
            .FKLUPaymentMethod = gobjGlobalData.CurrentEmployee.FKLUPaymentMethod
            .FKLUTaxYear = objLUTaxYears(1).PKLUTaxYear
            .BasicHrs = 99
            .BasicPay = 9999.99
            .BasicRate = 9.99
            .BFNIEarnings = 9999
            .CalculateStudentLoan = 0
            .CFPeriods = 9
            .CFRound = 9
            .CreationDate = CDate("01/01/99")
            .CumulativeTaxBasis = 0
            .Director = 0
            .DirectorDate = CDate("01/01/99")
            .ExactNICMethod = 0
            .GrossPay = 9999
            .GrossToNet = 1
            .HolDays = 99
            .KTaxUnpaid = 9999
            .NetPay = 9999
            .NICars = 9999
            .NIEeRebate = 0
            .NIEeRefund = 9999
            .NIER = 9999
            .NIErRebate = 0
            .NIErRefund = 9999
            .NITotal = 9999
            .NoWksPay = 9
            .OtherDeductions = 9999
            .P45GP = 9999
            .P45Tax = 9999
            .PayCF = 9999
            .PayDate = CDate("01/01/99")
            .PayForPeriod = 9999
            .PayStatus = 1
            .PayWM = 9
            .PensionablePay = 9999
            .PensionDeductions = 99
            .QPayMode = 1
            .SLoanDedn = 9999
            .SMP = 9999
            .SMPReclaim = 9
            .SSP = 9999
            .SSPDays = 9
            .Tax = 9999
            .TaxCode = "XX"
            .TaxCredits = 9999
            .TaxGrs = 9999
            .TaxWM = 9

        End With

        ' This follows the same insert-then-select pattern as CreateDummyEmployee: on failure it
        ' still returns True and rlngPKPay is left unchanged.
        If gobjVELRERIX.TorteTecInsertEntity("Pay", objPay) Then

            objPays = New clsPays

            If gobjVELRERIX.TorteTecSelectEntityLatest("Pay", 0, objPays) Then
                rlngPKPay = objPays(1).PKPay
            End If

        End If

        Return True

ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.CreateDummyPay"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        Return False


    End Function

    ''' <summary>
    ''' Rows are deleted children first. PayNI points at Pay through FKPay, and Pay and EmployeeBF
    ''' point at Employee through FKEmployee, so this order matches the links the Create functions
    ''' build. Each step runs only if its select finds the key. The return value is the result of
    ''' the last delete that actually ran, or False if none ran. For example, if Contact is not
    ''' found but the Company delete succeeds, the function returns True.
    ''' </summary>
    Public Function DeleteDummyRecords(ByVal vlngPKPayNI As Integer,
                                       ByVal vlngPKPay As Integer,
                                       ByVal vlngPKEmployee As Integer,
                                       ByVal vlngPKCompany As Integer,
                                       ByVal vlngPKEmployeeBF As Integer,
                                       ByVal vlngPKContact As Integer,
                                       ByVal vlngPKEmployeePFCurr As Integer) As Boolean

        'pkemployee corresponds to the dummy employee
        'pkcompany corresponds to the running company

        On Error GoTo ErrLabel

        Dim objPayNIs As New clsPayNIs
        Dim objPays As clsPays
        Dim objEmployees As clsEmployees
        Dim objCompanys As clsCompanys
        Dim objContacts As clsContacts
        Dim objEmployeeBFs As clsEmployeeBFs

        'payni
        If gobjVELRERIX.TorteTecSelectEntity("PayNI", vlngPKPayNI, objPayNIs) Then
            ' objPayNIs was created at its declaration, while each later collection is created
            ' just before its select.
            DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("PayNI", objPayNIs(1))
        End If

        'pay
        objPays = New clsPays
        If gobjVELRERIX.TorteTecSelectEntity("Pay", vlngPKPay, objPays) Then
            DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("Pay", objPays(1))
        End If

        'employeebf
        objEmployeeBFs = New clsEmployeeBFs
        If gobjVELRERIX.TorteTecSelectEntity("EmployeeBF", vlngPKEmployeeBF, objEmployeeBFs) Then
            DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("EmployeeBF", objEmployeeBFs(1))
        End If

        'employee
        objEmployees = New clsEmployees
        ' The employee row is deleted only after the Pay and EmployeeBF rows that refer to it are
        ' gone.
        If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, objEmployees) Then
            DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("Employee", objEmployees(1))
        End If

        'company
        objCompanys = New clsCompanys
        ' The Company row deleted here is whichever key the caller passes in vlngPKCompany.
        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objCompanys) Then
            DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("Company", objCompanys(1))
        End If

        'contact
        objContacts = New clsContacts
        If gobjVELRERIX.TorteTecSelectEntity("Contact", vlngPKContact, objContacts) Then
            DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("Contact", objContacts(1))
        End If

        ' Exit Function returns the value last assigned to DeleteDummyRecords and skips the error
        ' handler below.
        Exit Function

ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.DeleteDummyRecords"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        Return False

    End Function

    ''' <summary>
    ''' The parameter order is the reverse of the other Create functions: the pay key comes first as
    ''' input, and the new PayNI key comes back through the second parameter. FKPay should be a key
    ''' from CreateDummyPay so that DeleteDummyRecords can remove both rows.
    ''' </summary>
    Public Function CreateDummyPayNI(ByVal vlngPKPay As Integer, ByRef rlngPKPayNI As Integer) As Boolean

        'create dummy pay allows a dummy record to be created in the PayNI
        '- used during report page setup

        'no link to other dummy records required

        Dim objPayNI As clsPayNI
        Dim objPayNIs As clsPayNIs

        On Error GoTo ErrLabel

        Const mstrTitle As String = "CREATE DUMMY PAY.NI"

        objPayNI = New clsPayNI

        With objPayNI
            .FKPay = vlngPKPay
            .FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode
            .AboveUELEarn = 9999
            .BFAboveUELEarn = 9999
            .BFCOutContributions = 9999
            .BFCOutEarn = 9999
            .BFEeT2ErTEarn = 9999
            .BFErT2UELEarn = 9999
            .BFET2UELEarn = 9999
            .BFET2UAP = 9999
            .BFUAP2UEL = 9999
            .BFLEL2EeTEarn = 9999
            .BFLEL2ETEarn = 9999
            .BFNIEarnings = 9999
            .BFNIEE = 9999
            .BFNIER = 9999
            .BFNIGrs = 9999
            .BFNITotal = 9999
            .NIEarnings = 9999
            .NITotal = 9999
            .NIER = 9999
            .NIEE = 9999

        End With

        ' On failure this still returns True and leaves rlngPKPayNI unchanged, as in the other
        ' Create functions.
        If gobjVELRERIX.TorteTecInsertEntity("PayNI", objPayNI) Then

            objPayNIs = New clsPayNIs

            If gobjVELRERIX.TorteTecSelectEntityLatest("PayNI", 0, objPayNIs) Then
                rlngPKPayNI = objPayNIs(1).PKPayNI
            End If

        End If

        Return True
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.CreateDummyPayNI"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        Return False

    End Function

    ''' <summary>
    ''' Only FKEmployee and the two amounts are set, and the returned key should be passed to
    ''' DeleteDummyRecords as vlngPKEmployeeBF.
    ''' </summary>
    Public Function CreateDummyEmployeeBF(ByRef rlngPKEmployeeBF As Integer, ByVal vlngPKEmployee As Integer) As Boolean

        'create dummy employee bf allows a dummy record to be created in the EmployeeBF
        '- used during report page setup

        'no links to other dummy records - employee is a dummy record

        Dim objEmployeeBF As clsEmployeeBF
        Dim objEmployeeBFs As clsEmployeeBFs

        On Error GoTo ErrLabel

        Const mstrTitle As String = "CREATE DUMMY PAY.NI"

        objEmployeeBF = New clsEmployeeBF

        With objEmployeeBF
            .FKEmployee = vlngPKEmployee
            .GP = 9999
            .Tax = 9999

        End With

        If gobjVELRERIX.TorteTecInsertEntity("EmployeeBF", objEmployeeBF) Then

            objEmployeeBFs = New clsEmployeeBFs

            If gobjVELRERIX.TorteTecSelectEntityLatest("EmployeeBF", 0, objEmployeeBFs) Then
                rlngPKEmployeeBF = objEmployeeBFs(1).PKEmployeeBF
            End If

        End If

        Return True
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.CreateDummyEmployeeBF"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        Return False

    End Function


    ''' <summary>
    ''' The report row is matched on gObjReportValues.ReportId and the printer row on the default
    ''' printer name. The PrinterReport row for that pair supplies top and left offsets, which are
    ''' multiplied by 1000 and added to a margin, with any result that is not positive clamped to 0.
    ''' For example, a margin of 360 with an offset of 0.5 gives 360 + 500 = 860, while an offset of
    ''' -1 gives 360 - 1000 = -640, which becomes 0.
    ''' </summary>
    Public Function AdjustMargins(ByVal vlngReportId As Integer,
                                  ByVal vobjMargins As PageMargins) As Boolean

        'crystal margins are in units of 'twips' which are 1/1440 inch

        On Error GoTo ErrLabel

        Dim dblYOffset As Double
        Dim dblXOffset As Double
        Dim lngYVBoffset As Long
        Dim strVBVersion As String
        Dim lngPKPrinter As Integer
        Dim intPKReport As Integer
        Dim lngVB32Bit99 As Long

        Dim objPrinterReports As clsPrinterReports
        Dim objPrinters As clsPrinters
        Dim objReports As clsReports

        ' Because both fields are reset here, the two If checks that follow always pass, so the
        ' starting margins always come from vobjMargins.
        mdblInitialTopMargin = 0
        mdblInitialLeftMargin = 0

        ' PageMargins is used without New, so it is a value type and starts with all four margins
        ' at 0. Nothing below sets bottomMargin, so the bottom margin is applied as 0 in every
        ' path.
        Dim objCurrentMargins As PageMargins
        Dim objMargins As PageMargins

        'store the initial margin values
        If mdblInitialTopMargin = 0 Then
            mdblInitialTopMargin = vobjMargins.topMargin
        End If
        If mdblInitialLeftMargin = 0 Then
            mdblInitialLeftMargin = vobjMargins.leftMargin
        End If

        objMargins.topMargin = mdblInitialTopMargin
        objMargins.leftMargin = mdblInitialLeftMargin

        ' When a folder with this name exists beside the executable, message boxes trace each
        ' stage of the method.
        If Directory.Exists(My.Application.Info.DirectoryPath & "\" & "TALMEVIK DEV MSG") Then
            MsgBox("reports coll adjust")
        End If

        objReports = New clsReports
        If gobjVELRERIX.TorteTecSelectEntities("Report",
                           clsQTACBL.TorteTecFieldSelectionEnum.qAll,
                           objReports) Then

            'to match reportid
            For Each objReport As clsReport In objReports.CollectionObj
                With objReport
                    ' If no report number matches, intPKReport stays 0, and the PrinterReport
                    ' match below then needs a row whose FKReport is 0.
                    If .ReportNumber = gObjReportValues.ReportId Then
                        intPKReport = objReport.PKReport
                        Exit For
                    End If
                End With
            Next objReport

        End If

        If Directory.Exists(My.Application.Info.DirectoryPath & "\" & "TALMEVIK DEV MSG") Then
            MsgBox("SaveDefaultPrinter")
        End If

        ' This is called before the printer loop that compares against
        ' gobjGlobalData.Defaultprinter.
        SaveDefaultPrinter()

        If Directory.Exists(My.Application.Info.DirectoryPath & "\" & "TALMEVIK DEV MSG") Then
            MsgBox("loop through printers")
        End If

        objPrinters = New clsPrinters
        If gobjVELRERIX.TorteTecSelectEntities("Printer",
                           clsQTACBL.TorteTecFieldSelectionEnum.qAll,
                           objPrinters) Then

            For Each objPrinter As clsPrinter In objPrinters.CollectionObj

                With objPrinter
                    ' The comparison ignores case because both names are passed through UCase. If
                    ' no printer matches, lngPKPrinter stays 0.
                    If UCase(.DeviceName) = UCase(gobjGlobalData.Defaultprinter) Then
                        lngPKPrinter = .PKPrinter
                        Exit For
                    End If
                End With
            Next objPrinter

        End If

        'set the report offsets by reportid and printerid

        If Directory.Exists(My.Application.Info.DirectoryPath & "\" & "TALMEVIK DEV MSG") Then
            MsgBox("printer report")
        End If

        objPrinterReports = New clsPrinterReports
        If gobjVELRERIX.TorteTecSelectEntities("PrinterReport",
                           clsQTACBL.TorteTecFieldSelectionEnum.qAll,
                           objPrinterReports) Then

            'to match reportid
            For Each objPrinterReport As clsPrinterReport In objPrinterReports.CollectionObj
                With objPrinterReport
                    ' Only the first row matching both keys is used. If no row matches, both
                    ' offsets stay 0 and the margins pass through unchanged apart from clamping.
                    If .FKReport = intPKReport And
                        .FKPrinter = lngPKPrinter Then
                        dblYOffset = .MarginOffsetTop
                        dblXOffset = .MarginOffsetLeft
                        Exit For
                    End If

                End With
            Next objPrinterReport

        End If

        ' The margin path chosen below depends on the value lngVB32Bit99 has after this call.
        strVBVersion = EXEMajorMinorVersion(lngYVBoffset, lngVB32Bit99)

        If Directory.Exists(My.Application.Info.DirectoryPath & "\" & "TALMEVIK DEV MSG") Then
            MsgBox("set margins")
        End If

        If lngVB32Bit99 = 99 Then
            strVBVersion = ""
        End If

        ' With the value 99, the top and left margins are rebuilt from the margins the report
        ' already holds, not from vobjMargins, and the right margin is left at 0.
        If lngVB32Bit99 = 99 Then
            objCurrentMargins = mobjReport.PrintOptions.PageMargins

            If objCurrentMargins.topMargin + dblYOffset * 1000 > 0 Then
                objMargins.topMargin = objCurrentMargins.topMargin + dblYOffset * 1000
            Else
                objMargins.topMargin = 0
            End If

            If objCurrentMargins.leftMargin + dblXOffset * 1000 > 0 Then
                objMargins.leftMargin = objCurrentMargins.leftMargin + dblXOffset * 1000
            Else
                objMargins.leftMargin = 0
            End If
        Else

            ' This branch also starts from the report's current margins, but only when MarginAdj
            ' is set, the top offset is positive and the left offset is 0. Because the left offset
            ' is 0 here, the left margin simply keeps its current value, or 0 if that value is not
            ' positive.
            If gobjGlobalData.MarginAdj = True And dblYOffset > 0 And dblXOffset = 0 Then

                objCurrentMargins = mobjReport.PrintOptions.PageMargins

                If objCurrentMargins.topMargin + dblYOffset * 1000 > 0 Then
                    objMargins.topMargin = objCurrentMargins.topMargin + dblYOffset * 1000
                Else
                    objMargins.topMargin = 0
                End If

                If objCurrentMargins.leftMargin + dblXOffset * 1000 > 0 Then
                    objMargins.leftMargin = objCurrentMargins.leftMargin + dblXOffset * 1000
                Else
                    objMargins.leftMargin = 0
                End If

            Else
                ' In this path the offsets are added to the margins passed in. The top offset
                ' goes onto the top margin, the left offset goes onto the left margin, and the
                ' right margin is set to 0.
                If objMargins.topMargin + dblYOffset * 1000 > 0 Then
                    objMargins.topMargin = objMargins.topMargin + dblYOffset * 1000
                Else
                    objMargins.topMargin = 0
                End If

                If objMargins.leftMargin + dblXOffset * 1000 > 0 Then
                    objMargins.leftMargin = objMargins.leftMargin + dblXOffset * 1000
                Else
                    objMargins.leftMargin = 0
                End If

                ' Only this path sets rightMargin explicitly. In the other paths it keeps the 0
                ' that objMargins started with.
                objMargins.rightMargin = 0

            End If

        End If

        ' mobjReport must already hold a loaded report, since every path reads from or writes to
        ' its PrintOptions.
        mobjReport.PrintOptions.ApplyPageMargins(objMargins)

        Return True

' As in the other functions, the handler renames a bare assembly Source to this method's path and
' raises the error again.
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.AdjustMargins"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        Return False

    End Function

End Module
