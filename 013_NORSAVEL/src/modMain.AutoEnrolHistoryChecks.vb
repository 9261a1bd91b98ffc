Option Strict Off
Option Explicit On

Imports VELRERIX.clsQTACBL
Imports GalneRen.Payroll
Imports GalneRen.GlobalConstants
Imports BRASAVEL
Imports GalneRen
Imports System.IO
Imports System.Security.AccessControl
Partial Module modMain
    Public Function AutoEnrolHistoryExistForEmployee(ByVal vlngPKEmployee As Long) As Boolean
        'objects
        Dim objAEHs As VELRERIX.clsAutoEnrolHistorys

        'fault handler
        On Error GoTo ErrorHandler

        'set the initial return value
        AutoEnrolHistoryExistForEmployee = False

        objAEHs = New VELRERIX.clsAutoEnrolHistorys

        With gobjVELRERIX
            If .TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", vlngPKEmployee, objAEHs, "") = True Then 'matching ones exist
                If objAEHs.Count > 0 Then
                    AutoEnrolHistoryExistForEmployee = True
                End If
            End If
        End With

        Exit Function
ErrorHandler:
        'function failure error trap
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain" & "." & "AutoEnrolHistoryTypeExistForEmployeeCategory" 'add in function name if known , 
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Public Function LatestAutoEnrolHistoryTypeExistForEmployee(ByVal vlngPKEmployee As Long, ByVal vintAutoEnrolType As Integer) As Boolean
        'objects
        Dim objAEHs As VELRERIX.clsAutoEnrolHistorys

        'fault handler
        On Error GoTo ErrorHandler

        'set the initial return value
        LatestAutoEnrolHistoryTypeExistForEmployee = False

        objAEHs = New VELRERIX.clsAutoEnrolHistorys

        With gobjVELRERIX
            If .TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", vlngPKEmployee, objAEHs, "") = True Then 'matching ones exist
                If objAEHs.Item(objAEHs.Count).AutoEnrolType = vintAutoEnrolType Then
                    LatestAutoEnrolHistoryTypeExistForEmployee = True
                End If
            End If
        End With

        Exit Function
ErrorHandler:
        'function failure error trap
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain" & "." & "AutoEnrolHistoryTypeExistForEmployeeCategory" 'add in function name if known , 
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Public Function ReturnAEEnablingByPeriodAEAssessWorkersTurnedOn(ByVal vlngPKCompany As Long, ByVal vlngPKEmployee As Long) As Boolean
        Dim isValid As Boolean = False
        Dim EndOfPeriodDate As Date
        Dim StartOfPeriodDate As Date
        Dim LstPayPeriod As Integer

        Dim Employee As New BRASAVEL.clsEmployee
        LstPayPeriod = gobjGlobalData.CurrentEmployee.LastPayWM
        On Error GoTo ErrorHandler
        If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers Then

            Employee.GetStartAndEndPeriodByPeriodAndEmployee(vlngPKCompany, vlngPKEmployee, LstPayPeriod, StartOfPeriodDate, EndOfPeriodDate)

            If gobjGlobalData.CurrentEmployee.DateAEAssessWorkersTurnedOn >= StartOfPeriodDate And gobjGlobalData.CurrentEmployee.DateAEAssessWorkersTurnedOn <= EndOfPeriodDate Then
                isValid = True
            End If
        End If
        Return isValid
ErrorHandler:
        'function failure error trap
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain" & "." & "ReturnAEEnablingByPeriodAEAssessWorkersTurnedOn" 'add in function name if known , 
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function IsEmployeeEnrolled(ByVal vlngPKEmployee As Long) As Boolean
        IsEmployeeEnrolled = False
        On Error GoTo ErrorHandler
        If DoesAutoEnrolHistoryTypeExistForEmployee(vlngPKEmployee, 0, False, Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart) = True Then
            IsEmployeeEnrolled = True
        ElseIf DoesAutoEnrolHistoryTypeExistForEmployee(vlngPKEmployee, 1, False, Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart) = True Then
            IsEmployeeEnrolled = True
        ElseIf DoesAutoEnrolHistoryTypeExistForEmployee(vlngPKEmployee, 10, False, Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart) = True Then
            IsEmployeeEnrolled = True
        ElseIf DoesAutoEnrolHistoryTypeExistForEmployee(vlngPKEmployee, 12, False, Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart) = True Then
            IsEmployeeEnrolled = True
        ElseIf DoesAutoEnrolHistoryTypeExistForEmployee(vlngPKEmployee, 2, False, Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart) = True Then
            IsEmployeeEnrolled = True
        ElseIf DoesAutoEnrolHistoryTypeExistForEmployee(vlngPKEmployee, 11, False, Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart) = True Then
            IsEmployeeEnrolled = True
        End If
        Exit Function
ErrorHandler:
        'function failure error trap
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain" & "." & "IsEmployeeEnrolled" 'add in function name if known , 
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Public Function AutoEnrolHistoryTypeExistForEmployee(ByVal vlngPKEmployee As Long, ByVal vintAutoEnrolType As Integer) As Boolean
        'objects
        Dim objAEHs As VELRERIX.clsAutoEnrolHistorys
        Dim objAEH As VELRERIX.clsAutoEnrolHistory

        'fault handler
        On Error GoTo ErrorHandler

        'set the initial return value
        AutoEnrolHistoryTypeExistForEmployee = False

        objAEHs = New VELRERIX.clsAutoEnrolHistorys

        With gobjVELRERIX
            If .TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", vlngPKEmployee, objAEHs, "") = True Then 'matching ones exist
                With objAEHs
                    For Each objAEH In .CollectionObj
                        If objAEH.AutoEnrolType = vintAutoEnrolType Then
                            AutoEnrolHistoryTypeExistForEmployee = True
                        End If
                    Next
                End With
            End If
        End With

        Exit Function
ErrorHandler:
        'function failure error trap
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain" & "." & "AutoEnrolHistoryTypeExistForEmployee" 'add in function name if known , 
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Public Function DoesAutoEnrolHistoryTypeExistForEmployee(ByVal vlngPKEmployee As Long, ByVal vintAutoEnrolType As Integer, ByVal vblnMatchDate As Boolean, ByVal vdtmPayReferenceStartDate As Date) As Boolean
        'objects
        Dim objAEHs As VELRERIX.clsAutoEnrolHistorys
        Dim objAEH As VELRERIX.clsAutoEnrolHistory

        'fault handler
        On Error GoTo ErrorHandler

        'set the initial return value
        DoesAutoEnrolHistoryTypeExistForEmployee = False

        objAEHs = New VELRERIX.clsAutoEnrolHistorys

        With gobjVELRERIX
            If .TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", vlngPKEmployee, objAEHs, "") = True Then 'matching ones exist
                With objAEHs
                    For Each objAEH In .CollectionObj
                        If vblnMatchDate Then
                            If objAEH.AutoEnrolType = vintAutoEnrolType And objAEH.TypeDate = vdtmPayReferenceStartDate Then
                                DoesAutoEnrolHistoryTypeExistForEmployee = True
                                Exit For
                            End If
                        Else
                            If objAEH.AutoEnrolType = vintAutoEnrolType Then
                                DoesAutoEnrolHistoryTypeExistForEmployee = True
                                Exit For
                            End If
                        End If
                    Next
                End With
            End If
        End With

        Exit Function
ErrorHandler:
        'function failure error trap
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain" & "." & "DoesAutoEnrolHistoryTypeExistForEmployee" 'add in function name if known , 
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function ReturnDatesPrePostPonement(ByVal vdtmPayReferenceStartDate As Date, ByRef rdtmPostponementEndDate As Date, ByVal vlngPayFrequency As Long, ByRef rdtmStartDate As Date, ByRef rdtmEndDate As Date) As Boolean
        'objects
        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim strPayFrequency As String = ""

        On Error GoTo ErrorHandler
        objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys

        With gobjVELRERIX
            If .TorteTecSelectEntity("LUPayFrequency", vlngPayFrequency, objLUPayFrequencys) = True Then 'exists
                strPayFrequency = objLUPayFrequencys(1).PayFrequency
            End If
        End With

        Select Case UCase(strPayFrequency)
            Case "WEEKLY"
                rdtmStartDate = DateAdd(DateInterval.WeekOfYear, 0 - gobjGlobalData.CurrentCompany.WeeklyPostponement, vdtmPayReferenceStartDate)
                rdtmEndDate = DateAdd(DateInterval.WeekOfYear, 0 - gobjGlobalData.CurrentCompany.WeeklyPostponement, rdtmPostponementEndDate)

            Case "2-WEEKLY"
                rdtmStartDate = DateAdd(DateInterval.WeekOfYear, 0 - gobjGlobalData.CurrentCompany.TwoWeeklyPostponement, vdtmPayReferenceStartDate)
                rdtmEndDate = DateAdd(DateInterval.WeekOfYear, 0 - gobjGlobalData.CurrentCompany.TwoWeeklyPostponement, rdtmPostponementEndDate)
            Case "4-WEEKLY"
                rdtmStartDate = DateAdd(DateInterval.WeekOfYear, 0 - gobjGlobalData.CurrentCompany.FourWeeklyPostponement, vdtmPayReferenceStartDate)
                rdtmEndDate = DateAdd(DateInterval.WeekOfYear, 0 - gobjGlobalData.CurrentCompany.FourWeeklyPostponement, rdtmPostponementEndDate)
            Case Else
                rdtmStartDate = DateAdd(DateInterval.Month, 0 - gobjGlobalData.CurrentCompany.MonthlyPostponement, vdtmPayReferenceStartDate)
                rdtmEndDate = DateAdd(DateInterval.Month, 0 - gobjGlobalData.CurrentCompany.MonthlyPostponement, rdtmPostponementEndDate)
        End Select
        ReturnDatesPrePostPonement = True
        GoTo 1
ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain" & "." & "ReturnPostponementDate" 'add in function name if known , 

            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
1:
    End Function

    'BUG 7397 - pay periods were set out in a different pattern
    'This function will return the dates for the given tax period ie 1st period starts on the
    '6th April 2017. It will handle "Weekly", "2-weekly" and "4-weekly" pay frequencies, otherwise monthly periods.
    Public Function ReturnStartandEndTaxWeek(ByVal vlngTaxPeriod As Long, ByRef rdtmPayReferencePeriodStart As Date, ByRef rdtmPayReferencePeriodEnd As Date, ByVal strPayFrequency As String) As Boolean

        On Error GoTo ErrorHandler
        Dim intCounter As Integer
        Dim intEndDate As Double
        Dim intStartDate As Double
        Dim intThisTaxPeriod As Long

        If strPayFrequency = "Weekly" Or strPayFrequency = "2-weekly" Or strPayFrequency = "4-weekly" Then
            While intThisTaxPeriod <> vlngTaxPeriod
                intEndDate = CDate(DateValue(DateAdd(DateInterval.Day, intCounter, CDate("06/04/2017")))).ToOADate
                intStartDate = DateSerial(Year(CDate("06/04/2017")), 4, 6).ToOADate
                intThisTaxPeriod = Int(((intEndDate) - intStartDate) / 7) + 1
                intCounter += 7
            End While
            rdtmPayReferencePeriodStart = DateAdd(DateInterval.Day, intCounter - 7, CDate("06/04/2017"))
            rdtmPayReferencePeriodEnd = DateAdd(DateInterval.Day, intCounter - 1, CDate("06/04/2017"))
        Else
            If vlngTaxPeriod < 9 Then
                vlngTaxPeriod = vlngTaxPeriod + 3
                rdtmPayReferencePeriodStart = CDate("06" & "/" & CStr(vlngTaxPeriod) & "/" & (CStr(Year(CDate("06/04/2017")))))
                rdtmPayReferencePeriodEnd = CDate("05" & "/" & CStr(vlngTaxPeriod + 1) & "/" & (CStr(Year(CDate("06/04/2017")))))
            ElseIf vlngTaxPeriod = 9 Then
                vlngTaxPeriod = vlngTaxPeriod + 3
                rdtmPayReferencePeriodStart = CDate("06" & "/" & CStr(vlngTaxPeriod) & "/" & (CStr(Year(CDate("06/04/2017")))))
                rdtmPayReferencePeriodEnd = CDate("05" & "/" & "01" & "/" & CStr(Year(CDate("2018-04-05"))))
            Else
                vlngTaxPeriod = vlngTaxPeriod - 9
                rdtmPayReferencePeriodStart = CDate("06" & "/" & CStr(vlngTaxPeriod) & "/" & (CStr(Year(CDate("2018-04-05")))))
                rdtmPayReferencePeriodEnd = CDate("05" & "/" & CStr(vlngTaxPeriod + 1) & "/" & (CStr(Year(CDate("2018-04-05")))))
            End If
        End If

        Return True
ErrorHandler:
        'function failure error trap
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain" & "." & "ReturnStartandEndTaxWeek" 'add in function name if known , 
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    'circa BUG 8696 - below function refactored to improve efficiency ie it calls an overloaded function
    'BUG 7743 - return the current pay period based on the last inserted record
    Public Function ReturnCurrentPayPeriod(ByVal vstrPayFrequency As String, ByRef lngCurrentPeriod As Long) As Boolean

        'object
        Dim objPays As VELRERIX.clsPays

        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim strPayFrequency As String
        Dim intPeriodNo As Integer
        Dim intPayFrequency As Integer
        Dim lngTempPeriod As Integer

        On Error GoTo ErrorHandler
        strPayFrequency = ""

        objPays = New VELRERIX.clsPays

        If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPays) = True Then
            For intPeriodNo = 1 To objPays.Count
                If objPays.Item(intPeriodNo).PayStatus <> 4 Then
                    lngCurrentPeriod = objPays.Item(intPeriodNo).TaxWM
                    intPayFrequency = objPays.Item(intPeriodNo).FKLUPayFrequency
                    Exit For
                End If
            Next intPeriodNo
        End If

        'BUG 8254
        If intPayFrequency = 0 Then
            intPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
        End If

        objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys

        With gobjVELRERIX
            If .TorteTecSelectEntity("LUPayFrequency", intPayFrequency, objLUPayFrequencys) = True Then 'exists
                strPayFrequency = objLUPayFrequencys(1).PayFrequency
            End If
        End With

        If (strPayFrequency = "Weekly" Or strPayFrequency = "2-weekly" Or strPayFrequency = "4-weekly") And (vstrPayFrequency = "Monthly" Or vstrPayFrequency = "Quarterly" Or vstrPayFrequency = "Half-Yearly" Or vstrPayFrequency = "Annual") Then
            'If pay run is weekly and overall pay frequency is Monthly then convert weekno to month
            ReturnMonthFromWeekNo(CInt(lngCurrentPeriod), lngTempPeriod)
            lngCurrentPeriod = lngTempPeriod
        ElseIf (strPayFrequency = "Monthly" Or strPayFrequency = "Quarterly" Or strPayFrequency = "Half-Yearly" Or strPayFrequency = "Annual") And (vstrPayFrequency = "Weekly" Or vstrPayFrequency = "2-weekly" Or vstrPayFrequency = "4-weekly") Then
            'If month is selected as overall pay frequency and posted pay is weekly then we need to convert month value to weekno.
            Select Case lngCurrentPeriod
                Case 0 To 52
                    Select Case lngCurrentPeriod
                        Case 0
                            lngCurrentPeriod = 1
                        Case 1 To 4
                            lngCurrentPeriod = 2
                        Case 5 To 8
                            lngCurrentPeriod = 3
                        Case 9 To 13
                            lngCurrentPeriod = 4
                        Case 14 To 17
                            lngCurrentPeriod = 5
                        Case 18 To 21
                            lngCurrentPeriod = 6
                        Case 22 To 26
                            lngCurrentPeriod = 7
                        Case 27 To 30
                            lngCurrentPeriod = 8
                        Case 31 To 35
                            lngCurrentPeriod = 9
                        Case 36 To 39
                            lngCurrentPeriod = 10
                        Case 40 To 43
                            lngCurrentPeriod = 11
                        Case 44 To 48
                            lngCurrentPeriod = 12
                        Case 49 To 52
                            lngCurrentPeriod = 12
                    End Select
            End Select
        End If

        If lngCurrentPeriod = 0 Then
            lngCurrentPeriod = 1
        End If

        Exit Function
ErrorHandler:
        'function failure error trap
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain" & "." & "ReturnCurrentPayPeriod" 'add in function name if known , 
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function SetPermissions(ByVal vstrAppPath As String) As Boolean
        Dim DataFilesPath As String = ""
        SetPermissions = False
        Dim DirPath As String
        Dim strAppPath As String
        strAppPath = ""
        DirPath = ""
        If Right(vstrAppPath.Trim(), 1) = "\" Then
            DataFilesPath = vstrAppPath & "DataFiles\"
        Else
            DataFilesPath = vstrAppPath & "\DataFiles\"
        End If
        strAppPath = DataFilesPath
        If Directory.Exists(strAppPath) Then
            AddDirectorySecurity(strAppPath, "Everyone", FileSystemRights.FullControl, AccessControlType.Allow)
        End If

        strAppPath = DataFilesPath & "Backups"
        If Directory.Exists(strAppPath) Then
            AddDirectorySecurity(strAppPath, "Everyone", FileSystemRights.FullControl, AccessControlType.Allow)
        End If

        strAppPath = DataFilesPath & "BACS"
        If Directory.Exists(strAppPath) Then
            AddDirectorySecurity(strAppPath, "Everyone", FileSystemRights.FullControl, AccessControlType.Allow)
        End If

        strAppPath = DataFilesPath & "Company Import"
        If Directory.Exists(strAppPath) Then
            AddDirectorySecurity(strAppPath, "Everyone", FileSystemRights.FullControl, AccessControlType.Allow)
        End If

        strAppPath = DataFilesPath & "Downloads"
        If Directory.Exists(strAppPath) Then
            AddDirectorySecurity(strAppPath, "Everyone", FileSystemRights.FullControl, AccessControlType.Allow)
        End If

        strAppPath = DataFilesPath & "Journals"
        If Directory.Exists(strAppPath) Then
            AddDirectorySecurity(strAppPath, "Everyone", FileSystemRights.FullControl, AccessControlType.Allow)
        End If

        strAppPath = DataFilesPath & "Pay Imports"
        If Directory.Exists(strAppPath) Then
            AddDirectorySecurity(strAppPath, "Everyone", FileSystemRights.FullControl, AccessControlType.Allow)
        End If

        strAppPath = DataFilesPath & "PDF"
        If Directory.Exists(strAppPath) Then
            AddDirectorySecurity(strAppPath, "Everyone", FileSystemRights.FullControl, AccessControlType.Allow)
        End If

        strAppPath = DataFilesPath & "XML"
        If Directory.Exists(strAppPath) Then
            AddDirectorySecurity(strAppPath, "Everyone", FileSystemRights.FullControl, AccessControlType.Allow)
        End If

        Return True
    End Function
End Module
