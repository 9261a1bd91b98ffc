' Checks that the header row of one of the import CSV files lists the expected column names in the
' expected order. The file-type enum selects a required column count, a file name and an ordered
' list of upper-case headings. The function then opens that file under the source directory and
' reads only its first line, one comma-separated field at a time. Each field has its quotes,
' surrounding spaces and any byte order mark removed, and is then compared case-insensitively with
' the heading at the same position. Through two ByRef arguments it reports where the walk stopped
' and, on a mismatch, which heading was expected there. The employee file is given leeway for
' shorter or differing headers from column 50 onward, and any error in opening or reading closes
' the stream and is re-raised to the caller.
Partial Module modProcessing

    ''' <summary>
    ''' Returns True when the header row fits the chosen file type. rlngFieldCount receives the loop
    ''' counter where checking stopped: the failing column, the number of the last field compared,
    ''' or the required count plus one when the row had more fields than required.
    ''' rstrInvalidFieldName receives the expected heading at the first mismatch, or an empty string
    ''' when no single heading is to blame. Only the first line of the file is read.
    ''' </summary>
    Public Function ValidInputFields(vstrSourceDirectory As String,
                                     vlngInputFile As qgInputFileEnum,
                                     ByRef rlngFieldCount As Integer,
                                     ByRef rstrInvalidFieldName As String) As Boolean

        ' Check that all fields in the input file match the required fields
        ' then return TRUE

        Dim blnValid As Boolean
        ' Number of header columns the chosen file type must have. It bounds the loop, and the
        ' final loop counter is compared with it to decide validity.
        Dim lngRequiredFieldCount As Integer
        ' Records whether the most recently compared field was accepted. After the loop, False
        ' together with a counter inside the range means the loop left on a mismatch.
        Dim blnFoundHeading As Boolean
        ' Set to True when the remaining text holds no comma, so the field just taken is the last
        ' one on the header line and the loop must stop after comparing it.
        Dim blnLastField As Boolean
        ' Ordered expected headings. Collection indexes start at 1, so Item(n) is the heading
        ' expected in column n. Items are added without keys, so a heading may appear more than
        ' once.
        Dim lstrFieldHeadings As Collection
        Dim lfsoFile As Scripting.FileSystemObject
        Dim ltsFile As Scripting.TextStream
        ' Current column number. Its value after the loop is also used, both to pick the heading
        ' to report and to decide validity.
        Dim lintCount As Integer
        ' Position of the comma that ends the current field. After a quoted field it is moved to
        ' the position just past the closing quote, so the truncation at the end of the loop skips
        ' both the quote and the comma after it.
        Dim lintCommaPosition As Integer
        Dim lsrcCompany As clsSourceCompany
        Dim lstrFileName As String = ""
        Dim lstrSourcePath As String
        Dim lstrFirstCharacter As String
        Dim lstrInputLine As String
        Dim lstrFieldName As String


        ' Any runtime error, such as a missing or unreadable file, jumps to the handler. The
        ' handler closes the stream and re-raises, so such failures reach the caller as errors
        ' rather than as a False result.
        On Error GoTo ValidInputFields_Error

        blnValid = True

        ' A new collection is built on every call, so headings from an earlier call never carry
        ' over.
        lstrFieldHeadings = New Collection

        ' Each case sets three values that must agree. The required count must equal the number of
        ' headings added, because the loop reads Item(lintCount) up to that count. The file name
        ' is the CSV base name that is opened below.
        Select Case vlngInputFile

            Case qgInputFileEnum.qgInputFileCompany

                ' NB The company file can have several sets of pension columns

                lngRequiredFieldCount = 65

                lstrFileName = "COMPANY"

                ' Headings are written in upper case because each field read from the file is
                ' upper-cased before comparison. As a result, a file header matches whatever its
                ' letter case.
                lstrFieldHeadings.Add("COMPANYNAME")    ' 1
                lstrFieldHeadings.Add("ADDRESS1")   ' 2
                lstrFieldHeadings.Add("ADDRESS2")   ' 3
                lstrFieldHeadings.Add("ADDRESS3")   ' 4
                lstrFieldHeadings.Add("ADDRESS4")   ' 5
                lstrFieldHeadings.Add("POSTCODE")   ' 6
                lstrFieldHeadings.Add("COUNTRY")    ' 7
                lstrFieldHeadings.Add("PHONENUMBER") ' 8
                lstrFieldHeadings.Add("TAXDISTRICT") ' 9
                lstrFieldHeadings.Add("TAXREF") ' 10
                lstrFieldHeadings.Add("TAXDISTNAME") ' 11
                lstrFieldHeadings.Add("LNGNICMETHOD") ' 12
                lstrFieldHeadings.Add("LNGCALCULATIONTYPE") ' 13
                lstrFieldHeadings.Add("BANKNAME") ' 14
                lstrFieldHeadings.Add("BANKSORTCODE") ' 15
                lstrFieldHeadings.Add("BANKBRANCH") ' 16
                lstrFieldHeadings.Add("BANKACCOUNTNO") ' 17
                lstrFieldHeadings.Add("BANKACCOUNTNAME") ' 18
                lstrFieldHeadings.Add("BSOCROLLNO") ' 19
                lstrFieldHeadings.Add("BOBSAUTOPAYNO") ' 20
                lstrFieldHeadings.Add("PAYFREQUENCY") ' 21
                lstrFieldHeadings.Add("CLIENTNUMBER") ' 22
                lstrFieldHeadings.Add("SECTION") ' 23
                lstrFieldHeadings.Add("EMAILADDRESS") ' 24
                lstrFieldHeadings.Add("ACCOUNTOFFICEREF") ' 25
                lstrFieldHeadings.Add("ACCOUNTOFFICE") ' 26
                lstrFieldHeadings.Add("EMAILPASSWORD") ' 27
                lstrFieldHeadings.Add("USERDEFINEDLABEL1") ' 28
                lstrFieldHeadings.Add("USERDEFINEDLABEL2") ' 29
                lstrFieldHeadings.Add("USERDEFINEDLABEL3") ' 30
                lstrFieldHeadings.Add("USERDEFINEDLABEL4") ' 31
                lstrFieldHeadings.Add("USERDEFINEDLABEL5") ' 32
                lstrFieldHeadings.Add("ECON") ' 33
                lstrFieldHeadings.Add("ECONSUFFIX") ' 34
                lstrFieldHeadings.Add("PAYSLIPTYPE") ' 35
                lstrFieldHeadings.Add("COTAXUTR") ' 36
                lstrFieldHeadings.Add("SAUTR") ' 37
                lstrFieldHeadings.Add("DUTYSTART") ' 38
                ' Positions are checked strictly in order. Inserting a heading in the middle
                ' shifts every later position, so the required count, this list and the file's
                ' column order must change together.
                lstrFieldHeadings.Add("DEFAULTAEPENSION") ' 39 New

                lstrFieldHeadings.Add("ALLOWQTACASSESSWORKERS") ' 40 New
                lstrFieldHeadings.Add("AEGROUP") ' 41 New
                lstrFieldHeadings.Add("PAYMENTSOURCE") ' 42 New

                lstrFieldHeadings.Add("POSTPONEASSESSONDUTYSTART") ' 43 New
                lstrFieldHeadings.Add("WEEKLYPOSTPONEMENT") ' 44 New
                lstrFieldHeadings.Add("TWOWEEKLYPOSTPONEMENT") ' 45 New
                lstrFieldHeadings.Add("FOURWEEKLYPOSTPONEMENT") ' 46 New
                lstrFieldHeadings.Add("MONTHLYPOSTPONEMENT") ' 47 New
                lstrFieldHeadings.Add("DEFINEOWNPOSTPONEMENTONDUTYSTART") ' 48 New
                lstrFieldHeadings.Add("DELAYASSESSMENTDATE") ' 49 New
                lstrFieldHeadings.Add("POSTPONENEWEMPLOYEES") ' 50 New
                lstrFieldHeadings.Add("WEEKLYPOSTPONEMENTNEWEMP") ' 51 New
                lstrFieldHeadings.Add("TWOWEEKLYPOSTPONEMENTNEWEMP") ' 52 New
                lstrFieldHeadings.Add("FOURWEEKLYPOSTPONEMENTNEWEMP") ' 53 New
                lstrFieldHeadings.Add("MONTHLYPOSTPONEMENTNEWEMP") ' 54 New
                lstrFieldHeadings.Add("WHOLEMONTHPOSTPONEMENTONNEWEMP") ' 55 New
                lstrFieldHeadings.Add("POSTPONEALLNEWEMPS") ' 56 New

                lstrFieldHeadings.Add("ENABLEEJPOSTPONEMENT") ' 57 New
                lstrFieldHeadings.Add("WEEKLYPOSTPONEMENTEJ") ' 58 New
                lstrFieldHeadings.Add("TWOWEEKLYPOSTPONEMENTEJ") ' 59 New
                lstrFieldHeadings.Add("FOURWEEKLYPOSTPONEMENTEJ") ' 60 New
                lstrFieldHeadings.Add("MONTHLYPOSTPONEMENTEJ") ' 61 New
                lstrFieldHeadings.Add("WHOLEMONTHPOSTPONEMENTONEJ") ' 62 New
                lstrFieldHeadings.Add("POSTPONEALLEJS") ' 63 New


                lstrFieldHeadings.Add("PRORATAAGREEMENT") ' 64
                lstrFieldHeadings.Add("PAYPERIODPRPTYPE") ' 65

            ' Same pattern as the company case: 20 headings, all of which must match in order.
            Case qgInputFileEnum.qgInputFileAdditionDeduction

                lngRequiredFieldCount = 20

                lstrFileName = "ADDITIONDEDUCTION"

                lstrFieldHeadings.Add("PKADDITIONDEDUCTION")    ' 1
                lstrFieldHeadings.Add("DESCRIPTION")    ' 2
                lstrFieldHeadings.Add("SHORTDESC")  ' 3
                lstrFieldHeadings.Add("ADDITION")   ' 4
                lstrFieldHeadings.Add("TAX")    ' 5
                lstrFieldHeadings.Add("NIC")    ' 6
                lstrFieldHeadings.Add("PENSION")    ' 7
                lstrFieldHeadings.Add("HOLIDAY")    ' 8
                lstrFieldHeadings.Add("GROSSUP")    ' 9
                lstrFieldHeadings.Add("MULTIPLIER") ' 10
                lstrFieldHeadings.Add("OPTIONALRATE")   ' 11
                lstrFieldHeadings.Add("REDUCINGBALANCE")    ' 12
                lstrFieldHeadings.Add("CARRYFORWARDDEFICIT")    ' 13
                lstrFieldHeadings.Add("PAYSLIPPRIORITY")    ' 14
                lstrFieldHeadings.Add("BACSDEDUCTION")  ' 15
                lstrFieldHeadings.Add("BLNHOLIDAYCREDITS")  ' 16
                lstrFieldHeadings.Add("BLNHOLIDAYPAY")  ' 17
                lstrFieldHeadings.Add("BLNATTACHABLEEARNINGS")  ' 18
                lstrFieldHeadings.Add("VARIABLE") ' 19
                lstrFieldHeadings.Add("QE") ' 20

            Case qgInputFileEnum.qgInputFilePension

                lngRequiredFieldCount = 27

                lstrFileName = "PENSION"

                lstrFieldHeadings.Add("PKPENSIONFUND") ' 1
                lstrFieldHeadings.Add("PENSIONFUNDNAME") ' 2
                lstrFieldHeadings.Add("SCHEMEREF") ' 3
                lstrFieldHeadings.Add("SCONCOMP") ' 4
                lstrFieldHeadings.Add("SCONCOMPSUFFIX") ' 5
                lstrFieldHeadings.Add("SCONCOMPSCHEMETYPE") ' 6
                lstrFieldHeadings.Add("SCONCOSR") ' 7
                lstrFieldHeadings.Add("SCONCOSRSUFFIX") ' 8
                lstrFieldHeadings.Add("SCONCOSRSCHEMETYPE") ' 9
                lstrFieldHeadings.Add("IRAPP") ' 10 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("ECONSCONSELECTION") ' 11 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("GROSSLESSBASICRATETAX") ' 12 NB Obsolete from 2013/14
                lstrFieldHeadings.Add("HOLIDAY") ' 13
                lstrFieldHeadings.Add("DEFAULTAEPENSION") ' 14

                lstrFieldHeadings.Add("QUALIFYINGSCHEME") ' 15
                lstrFieldHeadings.Add("BENEFICIARY") ' 16 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("AEPENSIONTYPE") ' 17
                lstrFieldHeadings.Add("SALARYEXCHANGE") ' 18
                lstrFieldHeadings.Add("ERNICREINVESTMENT") ' 19
                lstrFieldHeadings.Add("MAXCONTRIBUTION") ' 20
                lstrFieldHeadings.Add("MAXIMUMCONTRIBUTION") ' 21
                lstrFieldHeadings.Add("EMPLOYEECALCBETWEENAELOWERANDUPPER") ' 22
                lstrFieldHeadings.Add("ERCALCBETWEENAELOWERANDUPPER") ' 23
                lstrFieldHeadings.Add("EEPERCENTAGE") ' 24
                lstrFieldHeadings.Add("ERPERCENTAGE") ' 25

                lstrFieldHeadings.Add("AEGROUP") ' 26
                lstrFieldHeadings.Add("PAYMENTSOURCE") ' 27

            Case qgInputFileEnum.qgInputFileEmployee

                ' For the employee file, a mismatch at column 51 or later never fails the check,
                ' and a header with 50 or more fields passes. See the checks inside and after the
                ' loop.
                lngRequiredFieldCount = 108

                lstrFileName = "EMPLOYEE"

                lstrFieldHeadings.Add("STAFFNO") ' 1
                lstrFieldHeadings.Add("TITLE") ' 2 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("SURNAME") ' 3
                lstrFieldHeadings.Add("FORENAMES") ' 4
                lstrFieldHeadings.Add("SALUTATION") '5
                lstrFieldHeadings.Add("GENDER") ' 6
                lstrFieldHeadings.Add("EMAILADDRESS") ' 7

                lstrFieldHeadings.Add("ADDRESS1") ' 8
                lstrFieldHeadings.Add("ADDRESS2") ' 9
                lstrFieldHeadings.Add("ADDRESS3") ' 10
                lstrFieldHeadings.Add("ADDRESS4") ' 11
                lstrFieldHeadings.Add("POSTCODE") ' 12
                lstrFieldHeadings.Add("PHONENUMBER") ' 13

                lstrFieldHeadings.Add("MARITALSTATUS") ' 14 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("DOB") ' 15
                lstrFieldHeadings.Add("JOINDATE") ' 16
                lstrFieldHeadings.Add("LEAVEDATE") ' 17
                lstrFieldHeadings.Add("DIRECTOR") ' 18
                lstrFieldHeadings.Add("DIRECTORDATE") ' 19
                lstrFieldHeadings.Add("CURTAXCODE") ' 20
                lstrFieldHeadings.Add("CUMULATIVETAXBASIS") ' 21 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("CALCULATIONTYPE") ' 22 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("NINUMBER") ' 23
                lstrFieldHeadings.Add("NICODE") ' 24
                lstrFieldHeadings.Add("PAYRATE") ' 25
                lstrFieldHeadings.Add("SALARIED") ' 26
                lstrFieldHeadings.Add("SALARY") ' 27
                lstrFieldHeadings.Add("PAYDATE") ' 28 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("STDHOURS") ' 29
                lstrFieldHeadings.Add("CURTAXPERIODWM") ' 30
                lstrFieldHeadings.Add("HOLIDAYHOURS") ' 31 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("HOLSALLOWANCE") ' 32
                lstrFieldHeadings.Add("HOLSTAKEN") ' 33
                lstrFieldHeadings.Add("P45GP") ' 34
                lstrFieldHeadings.Add("P45TAX") ' 35
                lstrFieldHeadings.Add("PAYROLLID") ' 36
                lstrFieldHeadings.Add("BANKNAME") ' 37
                lstrFieldHeadings.Add("BANKSORTCODE") ' 38
                lstrFieldHeadings.Add("BANKBRANCH") ' 39
                lstrFieldHeadings.Add("BANKACCOUNTNO") ' 40
                lstrFieldHeadings.Add("BANKACCOUNTNAME") ' 41
                lstrFieldHeadings.Add("BSOCROLLNO") ' 42
                lstrFieldHeadings.Add("BOBSAUTOPAYNO") ' 43
                lstrFieldHeadings.Add("DEPARTMENTNAME") ' 44
                lstrFieldHeadings.Add("DIVISIONNAME") ' 45
                lstrFieldHeadings.Add("LOCATIONNAME") ' 46
                lstrFieldHeadings.Add("PAYROLLSTATUS") ' 47
                lstrFieldHeadings.Add("PAYMENTMETHOD") ' 48
                lstrFieldHeadings.Add("PAYFREQUENCY") ' 49
                lstrFieldHeadings.Add("PAYMENTTYPE") ' 50 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("USERDEFINEDFLAG1") ' 51
                lstrFieldHeadings.Add("USERDEFINEDFLAG2") ' 52
                lstrFieldHeadings.Add("USERDEFINEDFLAG3") ' 53
                lstrFieldHeadings.Add("USERDEFINEDFLAG4") ' 54
                lstrFieldHeadings.Add("USERDEFINEDFLAG5") ' 55

                lstrFieldHeadings.Add("NEWTAXCODE") ' 56 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("NEWTAXCODETAXBASIS") ' 57 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("NEWTAXCODEEFFECTIVEDATE") ' 58 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("SLOANSTOPDATE") ' 59
                lstrFieldHeadings.Add("EMAILPASSWORD") ' 60
                lstrFieldHeadings.Add("CLIENTNUMBER") ' 61
                lstrFieldHeadings.Add("SLOAN") ' 62
                lstrFieldHeadings.Add("SUBCONTRACTOR") ' 63 NB just T or F
                lstrFieldHeadings.Add("BUSINESSTYPE") ' 64
                lstrFieldHeadings.Add("SUBCONUTR") ' 65
                lstrFieldHeadings.Add("VERIFICATIONNO") ' 66
                lstrFieldHeadings.Add("TRADINGNAME") ' 67
                lstrFieldHeadings.Add("COREGNO") ' 68
                lstrFieldHeadings.Add("PARTNERSHIPUTR") ' 69
                lstrFieldHeadings.Add("PARTNERSHIPNAME") ' 70

                lstrFieldHeadings.Add("P46OPTION") ' 71 NB Obsolete from 2014/15
                ' UCase on these literals yields the same upper-case text as the plain literals
                ' above. Only the final upper-case value matters to the comparison.
                lstrFieldHeadings.Add(UCase("PassportNo")) ' 72 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("ForeignCountry")) ' 73 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("IrregularPayment")) ' 74 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("NormalHoursWorked")) ' 75
                lstrFieldHeadings.Add(UCase("CFHolidayCreditsAccrued")) ' 76
                lstrFieldHeadings.Add(UCase("HolidayGPPer")) ' 77 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("TaxDistrict")) ' 78 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("DateLeft")) ' 79 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("TaxCode")) ' 80 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("PrevEmpCumulativeTaxBasis")) ' 81 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("PrevEmpSloan")) ' 82 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("TaxRef")) ' 83 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("Weekly")) ' 84 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("NoPayUntilApril")) ' 85 NB Obsolete from 2014/15
                lstrFieldHeadings.Add(UCase("LastPayPeriod")) ' 86 NB Obsolete from 2014/15

                lstrFieldHeadings.Add(UCase("AEGROUP")) ' 87
                lstrFieldHeadings.Add(UCase("PAYMENTSOURCE")) ' 88

                lstrFieldHeadings.Add(UCase("OPTINENROLMENT")) ' 89
                lstrFieldHeadings.Add(UCase("JOBHOLDEROPTOUT")) ' 90
                lstrFieldHeadings.Add(UCase("CONTRACTUALENROLMENT")) ' 91
                lstrFieldHeadings.Add(UCase("OPTOUTREF")) ' 92
                lstrFieldHeadings.Add(UCase("WORKERPOSTPONEDATE")) ' 93
                lstrFieldHeadings.Add(UCase("EJPOSTPONEMENTDATE")) ' 94

                lstrFieldHeadings.Add(UCase("EXLUDEDFROMAE")) ' 95
                lstrFieldHeadings.Add(UCase("AECATEGORY")) ' 96
                lstrFieldHeadings.Add(UCase("ACTIVEAEPENSION")) ' 97
                lstrFieldHeadings.Add(UCase("ALLREADYINQUALIFYINGSCHEME")) ' 98
                lstrFieldHeadings.Add(UCase("DATEEMPLASTOPTEDOUT")) ' 99
                lstrFieldHeadings.Add(UCase("STUDENTLOANPLANTYPE")) ' 100
                lstrFieldHeadings.Add(UCase("NOPOSTPONEMENT")) ' 101
                lstrFieldHeadings.Add(UCase("ENROLMENTDATEBF")) ' 102
                lstrFieldHeadings.Add(UCase("POSTPONEMENTDATEBF")) ' 103
                lstrFieldHeadings.Add(UCase("LASTOPTOUTDATEBF")) ' 104
                lstrFieldHeadings.Add(UCase("PENSIONENDDATEBF")) ' 105

                lstrFieldHeadings.Add(UCase("APPLYDIRECTORNIRULES")) ' 106
                lstrFieldHeadings.Add(UCase("TAXABLEBENEFITSYTD")) ' 107
                lstrFieldHeadings.Add(UCase("PAYROLLIDUNKNOWN")) ' 108

            Case qgInputFileEnum.qgInputFileEmployeeBF

                lngRequiredFieldCount = 21

                lstrFileName = "EMPLOYEEBF"

                lstrFieldHeadings.Add("STAFFNO") ' 1
                lstrFieldHeadings.Add("TAXWM") ' 2
                lstrFieldHeadings.Add("GP") ' 3
                lstrFieldHeadings.Add("TAXGRS") ' 4
                lstrFieldHeadings.Add("TAX") ' 5
                lstrFieldHeadings.Add("NETPAY") ' 6
                lstrFieldHeadings.Add("ROUND") ' 7
                lstrFieldHeadings.Add("SSP") ' 8
                lstrFieldHeadings.Add("SMP") ' 9
                lstrFieldHeadings.Add("SMPRECLAIM") ' 10
                lstrFieldHeadings.Add("SAP") ' 11
                lstrFieldHeadings.Add("SAPRECLAIM") ' 12
                lstrFieldHeadings.Add("OSPP") ' 13
                lstrFieldHeadings.Add("OSPPRECLAIM") ' 14
                lstrFieldHeadings.Add("SLOAN") ' 15
                lstrFieldHeadings.Add("WFTC") ' 16
                lstrFieldHeadings.Add("HOLIDAYCREDITSACCRUED") ' 17
                lstrFieldHeadings.Add("HOLIDAYCREDITSTAKEN") ' 18
                lstrFieldHeadings.Add("HOLIDAYCREDITSGPPERC") ' 19
                lstrFieldHeadings.Add("SHAREDPL") ' 20
                lstrFieldHeadings.Add("SHAREDPLRECLAIM") ' 21

            Case qgInputFileEnum.qgInputFileEmployeeBFNI

                lngRequiredFieldCount = 16

                lstrFileName = "EMPLOYEEBFNI"

                lstrFieldHeadings.Add("STAFFNO") ' 1
                lstrFieldHeadings.Add("NICODE") ' 2
                lstrFieldHeadings.Add("NIGROSS") ' 3
                lstrFieldHeadings.Add("NIEE") ' 4
                lstrFieldHeadings.Add("NIER") ' 5
                lstrFieldHeadings.Add("NITOTAL") ' 6
                lstrFieldHeadings.Add("NIEEREBATE") ' 7
                lstrFieldHeadings.Add("NIERREBATE") ' 8
                lstrFieldHeadings.Add("NIEARNINGS") ' 9
                lstrFieldHeadings.Add("ETTOUAPTOUELEARNINGS") ' 10
                lstrFieldHeadings.Add("UAPTOUELEARNINGS") ' 11
                lstrFieldHeadings.Add("ABOVEUEL") ' 12
                lstrFieldHeadings.Add("NOCODEORDER") ' 13
                lstrFieldHeadings.Add("LELTOSECTEARNINGS") ' 14
                lstrFieldHeadings.Add("SECTTOPRITEARNINGS") ' 15
                lstrFieldHeadings.Add("PRITTOUAPEARNINGS") ' 16

            Case qgInputFileEnum.qgInputFileEmployeeAdditionDeduction

                lngRequiredFieldCount = 10

                lstrFileName = "EMPLOYEEADDITIONDEDUCTION"

                lstrFieldHeadings.Add("STAFFNO") ' 1
                lstrFieldHeadings.Add("FKADDITIONDEDUCTION") ' 2
                lstrFieldHeadings.Add("PAYMENTMETHOD") ' 3
                lstrFieldHeadings.Add("HOURS") ' 4
                lstrFieldHeadings.Add("VALUE") ' 5
                lstrFieldHeadings.Add("LOANAMOUNT") ' 6
                lstrFieldHeadings.Add("BFLOANAMOUNT") ' 7
                lstrFieldHeadings.Add("LOANDEDUCTION") ' 8
                lstrFieldHeadings.Add("BFLOANDEDUCTION") ' 9
                lstrFieldHeadings.Add("RBSTARTDATE") ' 10

            Case qgInputFileEnum.qgInputFileEmployeePension

                ' NB pension scheme for employee now linked directly to employee

                lngRequiredFieldCount = 23

                lstrFileName = "EMPLOYEEPENSION"

                lstrFieldHeadings.Add("STAFFNO") ' 1
                lstrFieldHeadings.Add("LNGFKPENSIONFUND") ' 2 starting Nov 2006
                lstrFieldHeadings.Add("PENSIONSCHEMETYPE") ' 3 starting Nov 2006
                lstrFieldHeadings.Add("STREMPLOYEESCHEMEREF") ' 4
                lstrFieldHeadings.Add("DBLMPEE") ' 5
                lstrFieldHeadings.Add("DBLMPER") ' 6
                lstrFieldHeadings.Add("BLNMAINPENSION") ' 7
                lstrFieldHeadings.Add("BLNEMPLOYEEPERCENTAGE") ' 8
                ' The same heading is expected at positions 8 and 9, so a file's header must
                ' repeat it in both columns to pass.
                lstrFieldHeadings.Add("BLNEMPLOYEEPERCENTAGE") ' 9 duplicate
                lstrFieldHeadings.Add("DBLEEPERCENT") ' 10
                lstrFieldHeadings.Add("DBLERPERCENT") ' 11
                lstrFieldHeadings.Add("BLNLIMITS") ' 12
                lstrFieldHeadings.Add("BLNEMPLOYERPAYSEENIREBATE") ' 13 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("BLNEMPLOYEEAEAVCPERCENTAGE") ' 14 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("DBLEMPLOYEEAEAVCVALUE") ' 15 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("DBLEMPLOYEEPERAVCVALUE") ' 16
                lstrFieldHeadings.Add("DTMPENSIONENDDATE") ' 17 starting Nov 2006
                lstrFieldHeadings.Add("BLNSALARYEXCHANGE") ' 18 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("DBLERNICREINVESTMENT") ' 19
                lstrFieldHeadings.Add("BLNDBTRANSITIONALPERIOD") ' 20 NB Obsolete from 2014/15
                lstrFieldHeadings.Add("BLNAEPENSION") ' 21
                lstrFieldHeadings.Add("AEGROUP") ' 22
                lstrFieldHeadings.Add("PAYMENTSOURCE") ' 23

            Case qgInputFileEnum.qgInputFileEmployeeAEO

                lngRequiredFieldCount = 16

                lstrFileName = "EMPLOYEEAEO"

                lstrFieldHeadings.Add("STAFFNO") ' 1
                lstrFieldHeadings.Add("AEOTYPE") ' 2
                lstrFieldHeadings.Add("LOANAMOUNT") ' 3
                lstrFieldHeadings.Add("BFLOANAMOUNT") ' 4
                lstrFieldHeadings.Add("LOANDEDUCTION") ' 5
                lstrFieldHeadings.Add("BFLOANDEDUCTION") ' 6
                lstrFieldHeadings.Add("RBSTARTDATE") ' 7
                lstrFieldHeadings.Add("AEOREFERENCENUMBER") ' 8
                lstrFieldHeadings.Add("AEODATEOFISSUE") ' 9
                lstrFieldHeadings.Add("AEODATERECEIVED") ' 10
                lstrFieldHeadings.Add("FINISHDATE") ' 11
                lstrFieldHeadings.Add("AEOISSUINGBODYREFERENCE") ' 12
                lstrFieldHeadings.Add("AEOAPPLYADMINCHARGE") ' 13
                lstrFieldHeadings.Add("PROTECTEDEARNINGS") ' 14
                lstrFieldHeadings.Add("PAYMENTSFINISHED") ' 15
                lstrFieldHeadings.Add("CAOEAREQUIRED") ' 16

        End Select


        ' Concatenating with an empty string turns a Nothing directory into an empty string
        ' instead of raising an error when the path is built.
        lstrSourcePath = vstrSourceDirectory & ""

        lsrcCompany = New clsSourceCompany

        ' The Scripting runtime's FileSystemObject and TextStream, reached through COM interop, do
        ' the file reading here.
        lfsoFile = New Scripting.FileSystemObject

        With lfsoFile

            ' The False argument stops OpenTextFile creating the file when it is missing, so
            ' opening it fails instead.
            ltsFile = .OpenTextFile(lstrSourcePath & "\" & lstrFileName & ".csv", Scripting.IOMode.ForReading, False)

            With lsrcCompany

                With ltsFile

                    ' Only read first line
                    lstrInputLine = .ReadLine

                    ' Reset before the loop. Only the branch that finds no comma sets it to True.
                    blnLastField = False

                    ' The loop runs at most lngRequiredFieldCount times. It ends early on a
                    ' mismatch or once the last field of the line has been compared. If it runs to
                    ' completion, lintCount ends at lngRequiredFieldCount + 1, which shows the
                    ' header has more fields than required.
                    For lintCount = 1 To lngRequiredFieldCount

                        ' Taken before splitting so that a field starting with a quote can switch
                        ' to the quoted handling below, where a comma inside the quotes does not
                        ' end the field.
                        lstrFirstCharacter = Left$(lstrInputLine, 1)

                        ' This first comma may lie inside a quoted heading. The quote branch below
                        ' corrects the field and the position in that case.
                        lintCommaPosition = InStr(1, lstrInputLine, ",")

                        If lintCommaPosition > 0 Then

                            lstrFieldName = Left$(lstrInputLine, lintCommaPosition - 1)

                        Else

                            ' No more commas to process

                            blnLastField = True

                            ' The whole remainder is the final field. It is still compared below
                            ' before blnLastField ends the loop.
                            lstrFieldName = lstrInputLine

                        End If

                        If lstrFirstCharacter = Chr(34) Then

                            ' There is a quote in the column

                            If lintCommaPosition = 0 Then
                                ' Quote but no comma

                            Else

                                ' The search starts at 2 to skip the opening quote. Example: for
                                ' the remaining text "A,B",C the first comma is at 3 and the
                                ' closing quote at 5. The field becomes "A,B" with its quotes, and
                                ' the position becomes 6, so the later Mid starts at 7 and leaves
                                ' C. This relies on the comma coming straight after the closing
                                ' quote.
                                lintCommaPosition = InStr(2, lstrInputLine, Chr(34))    ' find next quote

                                ' If no closing quote is found, the field stays cut at the first
                                ' comma, and its quotes are still stripped below.
                                If lintCommaPosition > 0 Then

                                    ' Found the other quote

                                    lstrFieldName = Left$(lstrInputLine, lintCommaPosition)

                                    lintCommaPosition = lintCommaPosition + 1 ' remove comma

                                End If

                            End If

                            ' Remove the quotes either inside or out

                            lstrFieldName = Replace(lstrFieldName, Chr(34), "")

                        End If

                        ' Trim drops spaces around the heading, so a header written as "NAME ,
                        ' ADDRESS1" still matches.
                        lstrFieldName = Trim(lstrFieldName)
                        ' ChrW(65279) is the Unicode byte order mark. A file saved with one can
                        ' carry it at the start of the first heading, and without this removal the
                        ' first column would never match.
                        lstrFieldName = lstrFieldName.Replace(ChrW(65279), "")

                        ' Only the file side is upper-cased, because every expected heading is
                        ' already upper case.
                        If UCase$(lstrFieldName) <> lstrFieldHeadings.Item(lintCount) Then

                            ' For the employee file, any mismatch at column 51 or later is treated
                            ' as a match and the loop goes on. Wrong headings from that column on
                            ' are therefore never reported.
                            If vlngInputFile = qgInputFileEnum.qgInputFileEmployee And lintCount >= 51 Then

                                ' Allow for smaller numbers of fields after field number 51
                                ' but strictly, field 51 onwards are obsolete anyway
                                blnFoundHeading = True

                            Else

                                ' Field heading not found

                                blnFoundHeading = False

                                ' Leaves lintCount at the failing column. The check after the loop
                                ' uses it to name the expected heading.
                                Exit For

                            End If

                        Else

                            blnFoundHeading = True

                        End If

                        ' Tested only after the comparison, so the last field is always checked
                        ' before the loop ends. If all fields matched, lintCount then equals the
                        ' number of fields in the header.
                        If blnLastField Then

                            Exit For

                        End If

                        ' truncate and look for another field in this line

                        lstrInputLine = Mid(lstrInputLine, lintCommaPosition + 1)

                    Next

                End With

            End With

        End With

        ' Closed here on the normal path. The error handler closes the stream on the failure path.
        ltsFile.Close()
        ltsFile = Nothing

        ' A mismatch exit leaves both conditions true. Example: a company header whose 12th column
        ' is misnamed stops at 12 and reports LNGNICMETHOD.
        If blnFoundHeading = False And lintCount <= lngRequiredFieldCount Then

            ' Invalid input file field found

            rstrInvalidFieldName = lstrFieldHeadings.Item(lintCount)

            blnValid = False

        Else

            ' Leave the checks to the input validation routines

            rstrInvalidFieldName = ""

            ' Reached when every compared field matched. Example for the company file: exactly 65
            ' fields stop at 65 and are valid. A header of 60 fields stops at 60, and one of 66
            ' fields runs the loop to completion and leaves 66; both are invalid with an empty
            ' field name.
            If lintCount <> lngRequiredFieldCount Then

                Select Case vlngInputFile

                    ' Any employee count of 50 or more passes, including 109 for a header with
                    ' more than 108 columns. A header of 49 or fewer fields fails.
                    Case qgInputFileEnum.qgInputFileEmployee
                        ' Pre Nov 2012 version in terms of ordinal position of new fields
                        ' but post Sept 2013 in terms of legacy fields
                        If lintCount >= 50 Then

                            blnValid = True

                        Else

                            blnValid = False

                        End If

                    ' Every other file type must match its required count exactly.
                    Case Else

                        blnValid = False

                End Select

            Else

                blnValid = True

            End If

        End If

        ' This is the stop position rather than a plain field count. For a header longer than
        ' required it is the required count plus one.
        rlngFieldCount = lintCount

        ValidInputFields = blnValid

        ' Prevents the normal path from falling through into the error handler below.
        Exit Function


ValidInputFields_Error:

        ' The stream is still Nothing if the error was raised while opening the file, so it is
        ' closed only when it exists.
        If Not ltsFile Is Nothing Then ltsFile.Close()

        With Err

            ' Only an error whose Source equals the application's title is relabelled with this
            ' module and function name. Errors raised by other components keep their own source.
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then

                .Source = "modProcessing" & ".ValidInputFields"

            End If

            ' Re-raising passes the original number and description to the caller, which must
            ' handle failures to open or read the file.
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

End Module
